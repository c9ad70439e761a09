' Maintains a MySQL table of expense accounts (cucontable) through a grid form. ListarGastos loads
' rows into db1, a grid click stores the row index in slrow, and a double-click either passes the
' chosen description back to the gastos form or loads the row into the edit tab. The toolbar works
' as a small state machine: new or edit enables tlsave and locks the grid, and save inserts or
' updates depending on editar. Save, cancel and successful delete unlock the grid. While tlsave is
' enabled, new, edit and delete refuse to start.
Imports MySql.Data.MySqlClient

Public Class CuentaCont
    ''' <summary>
    ''' Mode flag read by tlsave_Click: 0 makes the next save an INSERT, 1 makes it an UPDATE of the
    ''' row whose id is in Lblid.
    ''' </summary>
    Dim editar As Short
    ''' <summary>
    ''' Index of the last clicked grid row. laccion1 reads its cells from this value, so a
    ''' double-click depends on a click having set it first.
    ''' </summary>
    Dim slrow As Integer

    Private Sub SalirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub CuentaCont_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When the form carries the account-listing title, the gastos form is asked to refresh its
        ' account list as this form closes.
        If Me.Text = "Listado de Cuentas y Gastos Empresariales" Then gastos.ListadodeCuentas()
        Me.Dispose()
    End Sub
    Private Sub CuentaCont_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ListarGastos("")
    End Sub
    ''' <summary>
    ''' dinu filters by the start of the description, and an empty string lists every account. The
    ''' grid columns are rebuilt on each call, and ccfecha is fetched but never shown.
    ''' </summary>
    Private Sub ListarGastos(dinu As String)
        ' If the connection cannot be opened, the grid is left as it was.
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Sub
        db1.Columns.Clear()
        db1.Columns.Add(0, "ID")
        db1.Columns.Add(1, "Descripción")
        db1.Columns.Add(2, "Sub")
        db1.Columns.Item(0).Width = 50
        db1.Columns.Item(1).Width = 200
        db1.Columns.Item(2).Width = 40

        Try
            myData = New DataTable
            myCommand.Connection = CoN
            If dinu = "" Then
                myCommand.CommandText = "select ccid, ccdescribe, ccsub, ccfecha from cucontable order by ccdescribe asc;"
            Else
                ' The text is escaped and followed by %, so 'LUZ' matches 'LUZ' and 'LUZ AGUA' but
                ' not 'AGUA LUZ'.
                myCommand.CommandText = "select ccid, ccdescribe, ccsub, ccfecha from cucontable where ccdescribe like '" + MySqlHelper.EscapeString(dinu) + "%' order by ccdescribe asc;"
            End If

            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            If myData.Rows.Count = 0 Then
                db1.Rows.Clear()
                lblsumalist.Text = "No se han definido Cuentas"
            Else
                db1.Rows.Clear()
                For i = 0 To myData.Rows.Count - 1
                    db1.Rows.Add(myData.Rows(i).Item("ccid").ToString,
                                      myData.Rows(i).Item("ccdescribe").ToString.ToUpper,
                                     myData.Rows(i).Item("ccsub").ToString.ToUpper)
                Next i
                lblsumalist.Text = db1.RowCount
            End If
            CN_Close(CoN)
        Catch ex As Exception
            ' Any failure while querying or filling the grid replaces the count with an error
            ' text. The connection is closed on both paths.
            lblsumalist.Text = "Error en Listados"
            CN_Close(CoN)
        End Try
    End Sub
    Private Sub db1_CellClick(sender As System.Object,
                              e As System.Windows.Forms.DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.RowCount = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub
    Private Sub db1_Click(sender As System.Object, e As System.EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub
    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then Exit Sub
        ' laccion1 is queued so it runs after this double-click handler returns, instead of
        ' closing and disposing the form from inside the grid's own event.
        BeginInvoke(New MethodInvoker(AddressOf laccion1))
    End Sub
    Private Sub laccion1()
        ' The label text selects the mode. In picker mode the description is copied to
        ' gastos.cmbgastos and the form closes. Otherwise the id, description and sub value go to
        ' the edit tab, and edit and delete are enabled.
        If Label3.Text = "Seleccione la Cuenta Aplicable" Then
            gastos.cmbgastos.Text = db1.Item(1, slrow).Value
            Me.Close()
            Me.Dispose()
        Else
            tleditar.Enabled = True
            tleliminar.Enabled = True
            Lblid.Text = db1.Item(0, slrow).Value
            txtgasto.Text = db1.Item(1, slrow).Value
            lblgrupo.Text = db1.Item(2, slrow).Value
            TabControl1.SelectTab(1)
        End If
    End Sub
    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub tlnuevo_Click(sender As System.Object, e As System.EventArgs) Handles tlnuevo.Click
        ' An unsaved edit blocks starting a new record.
        If tlsave.Enabled = True Then Exit Sub
        editar = 0
        db1.Enabled = False
        txtgasto.ReadOnly = False
        tlsave.Enabled = True
        tlcancel.Enabled = True
        txtgasto.Text = ""
        ' Id 0 marks a record that has not been saved yet. Delete ignores id 0.
        Lblid.Text = 0
        lblgrupo.Text = 0
        txtgasto.Focus()

    End Sub

    Private Sub tlsave_Click(sender As System.Object, e As System.EventArgs) Handles tlsave.Click
        Dim cc As Boolean
        If editar = 0 Then
            ' New accounts always get ccsub 0 and the date text from main.lblfecaja.
            cc = CrearVarios("INSERT INTO cucontable(ccdescribe, ccsub, ccfecha) VALUES('" _
                     + MySqlHelper.EscapeString(txtgasto.Text) + "',0,'" + main.lblfecaja.Text + "');")
            If cc = True Then MsgBox("¡Cuenta Creada satisfactoriamente!", MsgBoxStyle.Information,
                                     "Cuentas de Gastos")
        Else
            ' Updates also reset ccsub to 0. The id label goes through Val, so '12' becomes 12.
            cc = CrearVarios("UPDATE cucontable SET ccdescribe ='" + MySqlHelper.EscapeString(txtgasto.Text) + "', ccsub=0, ccfecha='" _
                     + main.lblfecaja.Text + "' where ccid =" + CStr(Val(Lblid.Text)) + ";")
            If cc = True Then MsgBox("¡Cuenta Modificada satisfactoriamente!", MsgBoxStyle.Information, "Cuentas de Gastos")
        End If
        ' The form returns to browsing whether or not CrearVarios succeeded.
        txtgasto.ReadOnly = True
        tleditar.Enabled = False
        tleliminar.Enabled = False
        tlsave.Enabled = False
        tlcancel.Enabled = False
        db1.Enabled = True
        LClear()
        ListarGastos("")
    End Sub

    Private Sub tleditar_Click(sender As System.Object, e As System.EventArgs) Handles tleditar.Click
        If tlsave.Enabled = True Then Exit Sub
        editar = 1
        tlsave.Enabled = True
        tlcancel.Enabled = True
        db1.Enabled = False
        txtgasto.ReadOnly = False
        txtgasto.Focus()
    End Sub

    Private Sub tleliminar_Click(sender As System.Object, e As System.EventArgs) Handles tleliminar.Click
        If tlsave.Enabled = True Then Exit Sub
        ' Nothing is deleted when no saved record is loaded.
        If Val(Lblid.Text) = 0 Then Exit Sub
        Dim msgeliminar As Int16

        msgeliminar = MsgBox("¿Desea eliminar este Cuenta? " + vbNewLine +
                             txtgasto.Text + "-" + Lblid.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo,
                             "Eliminar Cuenta")
        If msgeliminar = vbNo Then Exit Sub
        Dim cc As Boolean
        ' The fields are cleared and the list reloaded only on success. On failure the record
        ' stays loaded.
        cc = CrearVarios("DELETE FROM CUCONTABLE WHERE CCID='" + CStr(Val(Lblid.Text)) + "';")
        If cc = True Then
            MsgBox("¡Cuenta eliminada satisfactoriamente!", MsgBoxStyle.Information, "Cuentas de Gastos")
            LClear()
            db1.Enabled = True
            tleditar.Enabled = False
            tleliminar.Enabled = False
            ListarGastos("")
        End If
    End Sub
    Private Sub LClear()
        txtgasto.Text = ""
        Lblid.Text = 0
        lblgrupo.Text = 0
    End Sub
    Private Sub tlcancel_Click(sender As System.Object, e As System.EventArgs) Handles tlcancel.Click
        ' Cancel leaves the text box and labels unchanged. The discarded text is cleared only by
        ' the next new, save or delete.
        txtgasto.ReadOnly = True
        tleditar.Enabled = False
        tleliminar.Enabled = False
        tlsave.Enabled = False
        tlcancel.Enabled = False
        db1.Enabled = True
    End Sub
End Class
