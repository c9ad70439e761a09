' Lets a maintainer browse a client's document grid (db1) and payment history (dbpagohis), delete
' a selected document, export the history and start an advance payment. Clicks and key presses on
' db1 go through SeleccionarDocumentos, which stores the selection bounds in the shared fields
' selinicio, selfin, seldonde and selmax and enables cmdpagar and cmdelimirafila.
' cmdelimirafila_Click then reads the row at selinicio, deletes the document through CrearVarios,
' reverses its amount on the clients row and reloads the client. Load_HistoricodePagos fills
' dbpagohis, and the export button is enabled only after that fill has added rows.
Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    Private Sub cmdelimirafila_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdelimirafila.Click
        Dim Resp As Short
        If soy_sucursal Then
            MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucrusales")
            Exit Sub
        End If

        If WhereIam Then
            MsgBox("¡Función deshabilitada para Empresa Remota!", MsgBoxStyle.Critical, "No permitido para: " & Ser_localHost)
            Exit Sub
        End If

        Resp = MsgBox("¿Desea eliminar este Documento?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "¡Eliminar Registro!")
        If Resp = vbNo Then
            Exit Sub
        End If

        ' HRespA is reset first, so the deletion goes on only if the Seguro call sets it back to
        ' True.
        HRespA = False
        Seguro(29, "")
        If HRespA = False Then Exit Sub
        ' The document is the first row of the selection that db1_KeyUp or db1_MouseUp took.
        slrow = selinicio

        Resp = MsgBox("Datos de Documento:" & vbCrLf & "Tipo: " & db1.Item(4, slrow).Value & ",  Numero: " & db1.Item(1, slrow).Value & ", Por " & Mone.ToString & " " & db1.Item(8, slrow).Value & vbCrLf & "¿Desea continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "¡Eliminar Registro!")

        If Resp = vbNo Then
            Exit Sub
        End If

        ' The row is found by client id, document number (column 1) and type code (column 4), and
        ' the Boolean result of CrearVarios decides whether the balance correction runs. Every
        ' text value goes through TextoSql.
        If CrearVarios("delete from lugarprod where ljid =" & Val(lblidcl.Text) & " and ljdoc ='" & TextoSql(db1.Item(1, slrow).Value) & "' and ljclave ='" & TextoSql(db1.Item(4, slrow).Value) & "' ;") Then
            ' Only positive amounts in column 5 are reversed. An NCD row lowers ciafavor, and an
            ' FCT row lowers both cdeuda and ccompras by the same amount.
            If db1.Item(4, slrow).Value = "NCD" And CDbl(db1.Item(5, slrow).Value) > 0 Then
                ' The number is turned back into text and any comma is swapped for a dot, so the
                ' SQL literal stays valid under a comma-decimal culture. For example, 1234,5
                ' becomes 1234.5.
                CrearVarios("Update clientes Set ciafavor = ciafavor - " & Replace(CDbl(db1.Item(5, slrow).Value), ",", ".") & " where cid ='" & TextoSql(lblidcl.Text) & "' ;")
            ElseIf db1.Item(4, slrow).Value = "FCT" And CDbl(db1.Item(5, slrow).Value) > 0 Then
                CrearVarios("Update clientes Set cdeuda = cdeuda - " & Replace(CDbl(db1.Item(5, slrow).Value), ",", ".") & ", ccompras = ccompras - " & Replace(CDbl(db1.Item(5, slrow).Value), ",", ".") & " where cid ='" & TextoSql(lblidcl.Text) & "' ;")
            End If
            FindClientes(lblidcl.Text, 0)
        Else
            MsgBox("¡No fue posible realizar la eliminación!", MsgBoxStyle.Exclamation, "Error en datos")
        End If
        ' Both buttons are disabled whether or not the delete worked, so the stale selinicio
        ' cannot be reused until db1_KeyUp or db1_MouseUp sets the selection again.
        cmdelimirafila.Enabled = False
        cmdpagar.Enabled = False
    End Sub

    ''' <summary>
    ''' Convert.ToString turns Nothing into an empty string. MySqlHelper.EscapeString then escapes
    ''' quotes and backslashes so the value can sit inside single-quoted SQL literals.
    ''' </summary>
    Private Function TextoSql(ByVal valor As Object) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Convert.ToString(valor))
    End Function

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        ' The history is not loaded while cmdsalvar is enabled, or when lblidcl does not hold a
        ' nonzero number.
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub
        If Load_HistoricodePagos(Val(lblidcl.Text)) = False Then MsgBox("¡Historico de Pago No encontrado!", MsgBoxStyle.Exclamation, "Datos No encontrados")
    End Sub

    ''' <summary>
    ''' Rebuilds the eight history columns and clears the rows on every call, then loads the
    ''' client's COB rows from ventas, newest first. It returns True only when at least one row was
    ''' found. A failed connection, an empty result or an exception returns False, and the grid is
    ''' left empty.
    ''' </summary>
    Public Function Load_HistoricodePagos(ByVal nido As Integer) As Boolean
        dbpagohis.Columns.Clear()
        dbpagohis.Columns.Add(0, "Fecha")
        dbpagohis.Columns.Add(1, "Forma de Pago")
        dbpagohis.Columns.Add(2, "Total Pago " & Mone.ToString)
        dbpagohis.Columns.Add(3, "Documento #")
        dbpagohis.Columns.Add(4, "Hora")
        dbpagohis.Columns.Add(5, "Referencia")
        dbpagohis.Columns.Add(6, "Equipo")
        dbpagohis.Columns.Add(7, "Tipo")

        dbpagohis.Columns(1).Width = 200
        dbpagohis.Rows.Clear()

        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Return False
        End If

        myData = New DataTable
        myCommand.Connection = CoN
        ' nido is an Integer, so it is placed between the quotes without escaping.
        myCommand.CommandText = "select fdate, fdetallepago, ftotal, fnumero, fequipo, ftipo, fhora, fdetallef from ventas where ftipo ='COB' and fclienteid='" & nido & "' Order By fdate desc;"

        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                dbpagohis.Rows.Clear()
                Dim f As Integer, Prefijo As String
                For f = 0 To myData.Rows.Count - 1
                    ' The numeric fdetallef value picks a payment-method prefix from
                    ' Devolver_MediosdePago, which is put in front of the fdetallepago text.
                    Prefijo = Devolver_MediosdePago(Val(myData.Rows(f).Item("fdetallef").ToString))
                    ' The values are added in grid order, not SELECT order: fhora goes to Hora,
                    ' Referencia is always empty, and fequipo and ftipo fill the last two columns.
                    ' ftotal is formatted as #,##0.00, so 1234.5 shows as 1,234.50 in an en-US
                    ' culture.
                    dbpagohis.Rows.Add(myData.Rows(f).Item("fdate").ToString,
                                       Prefijo & " " & myData.Rows(f).Item("fdetallepago").ToString,
                                       Format(CDbl(Reemplazardecimales(myData.Rows(f).Item("ftotal").ToString)), "#,##0.00"),
                                       myData.Rows(f).Item("fnumero").ToString,
                                       myData.Rows(f).Item("fhora").ToString,
                                       "",
                                       myData.Rows(f).Item("fequipo").ToString,
                                       myData.Rows(f).Item("ftipo").ToString
                                       )
                Next
                CN_Close(CoN)
                If dbpagohis.RowCount > 0 Then
                    btnexporthis.Enabled = True
                Else
                    btnexporthis.Enabled = False
                End If
                Return True
            End If
            ' No rows were found. The connection is still closed and export stays off.
            CN_Close(CoN)
            btnexporthis.Enabled = False
            Return False
        Catch ex As Exception
            ' After an exception the connection is closed, but btnexporthis keeps whatever state
            ' it had.
            CN_Close(CoN)
            Return False
        End Try
    End Function

    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexporthis.Click
        ' Export needs loaded history rows and no pending save. Any exception from the dialog or
        ' from ExportarReporteS is swallowed without a message.
        If dbpagohis.RowCount = 0 Then Exit Sub
        If cmdsalvar.Enabled = True Then Exit Sub
        Dim releerdata As New SaveFileDialog()
        releerdata.Title = "Historico de Pagos Cliente (" & lblidcl.Text & ")"
        releerdata.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"

        Try
            If releerdata.ShowDialog() = DialogResult.OK Then
                ' The report title carries the client's name and RIF, taken from the form's text
                ' boxes at export time.
                If ExportarReporteS(dbpagohis, "Historico de Pagos del Cliente (" & txtnombre.Text & ", " & txtrif.Text & ")", releerdata.FileName, "") Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AumentarSaldoAFavorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AumentarSaldoAFavorToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub
        ' txtafavor must hold a number, because CDbl below would fail on anything else.
        If IsNumeric(txtafavor.Text) = False Then Exit Sub
        Dim resp As String = MsgBox("¿Confirme que desea realizar un pago Adelantado (Aumentar Saldo a Favor del Cliente)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Saldo a Favor")
        If resp = vbNo Then
            Exit Sub
        End If

        ' The amount and client id come from the form, and the date comes from main.lblfecaja. The
        ' rest of the payment process is handed to PreparaCtrlPagoCobro.
        PreparaCtrlPagoCobro(2, 1, 0, "Ingreso de Saldo a Favor - Clientes", "", 0, main.lblfecaja.Text, 0, CDbl(txtafavor.Text), 0, False, Val(lblidcl.Text), "")
    End Sub

    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        ' Routes the toolbar button through the menu item, so both share the same guards and
        ' confirmation.
        AumentarSaldoAFavorToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Only the first and last entries of SelectedRows are read, and they are ordered so that
    ''' selinicio &lt;= selfin. For example, indices 7 and 3 give selinicio 3 and selfin 7. It
    ''' returns the number of selected rows, and with no selection every bound stays 0.
    ''' </summary>
    Private Function SeleccionarDocumentos(ByVal objtt As DataGridView, ByVal endon As Short) As Integer
        Dim i As Integer
        Dim seconta As Integer
        selinicio = 0
        selfin = 0
        seldonde = endon
        selmax = 0
        seconta = objtt.Rows.GetRowCount(DataGridViewElementStates.Selected)
        If seconta > 0 Then
            i = CInt(objtt.SelectedRows(0).Index.ToString)
            selfin = CInt(objtt.SelectedRows(seconta - 1).Index.ToString)
            If selfin < i Then
                selinicio = selfin
                selfin = i
            Else
                selinicio = i
            End If
            selmax = seconta
        End If
        Return selmax
    End Function

    Private Sub db1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        Dim migo As Integer = SeleccionarDocumentos(db1, 1)

        ' Any selected row enables cmdpagar. Deletion is enabled as well only when modiavanced is
        ' set.
        If migo > 0 Then
            cmdpagar.Enabled = True
            If modiavanced Then cmdelimirafila.Enabled = True
        Else
            cmdpagar.Enabled = False
            cmdelimirafila.Enabled = False
        End If
    End Sub

    Private Sub db1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles db1.MouseUp
        Dim migo As Integer = SeleccionarDocumentos(db1, 1)

        If migo > 0 Then
            cmdpagar.Enabled = True
            If modiavanced Then cmdelimirafila.Enabled = True
        Else
            cmdpagar.Enabled = False
            cmdelimirafila.Enabled = False
        End If
    End Sub


    Private Sub cmbidentifica_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbidentifica.KeyPress
        ' Every key other than Enter has its KeyChar replaced, so typing cannot change this field
        ' and Enter just moves focus to txtrif.
        If e.KeyChar = Chr(13) Then
        Else
            e.KeyChar = ""
        End If

        If e.KeyChar = Chr(13) Then txtrif.Focus()
    End Sub

    Private Sub cmbjuridica_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbjuridica.KeyPress
        ' Same key filter as cmbidentifica, with Enter moving focus to txtnombre.
        If e.KeyChar = Chr(13) Then
        Else
            e.KeyChar = ""
        End If
        If e.KeyChar = Chr(13) Then txtnombre.Focus()
    End Sub

    Private Sub cmbcontribuye_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcontribuye.KeyPress
        ' Same key filter, with Enter moving focus to txtlimite.
        If e.KeyChar = Chr(13) Then
        Else
            e.KeyChar = ""
        End If
        If e.KeyChar = Chr(13) Then txtlimite.Focus()
    End Sub
End Class
