' Builds, totals and deletes the rows of two grids on the form: dbajuste for adjustments (the
' "Autoconsumo" side) and dbtrl for transfers. ADDFila appends a row from the product fields shown
' on screen, and suma_autoconsumo or suma_traslado then re-total it into labels. The Comprobar
' functions scan a grid for a code, a code plus lot, or a code plus size and colour. Key handlers
' chain Enter between fields and filter quantity input. Button2 and btn1 check the header before
' opening the Busqueda dialog, and the right-click menu deletes the row recorded in slrow1 or
' slrow2.
Imports MySql.Data.MySqlClient
Partial Public Class Traslados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one row to the grid chosen by dilu; "Sucursal" or any other value adds nothing.
    ''' Example: Extantes 10 and cuantos 2.5 give actual 7.5; with a unit cost of 4, ext is 40, ext2
    ''' is 30 and the row cost is 10.
    ''' </summary>
    Friend Function ADDFila(ByVal dilu As String, ByVal cuantos As Double, ByVal Extantes As Double) As Boolean
        Dim actual As Double

        ' Remaining stock is rounded to 3 decimals, while the extended values use decTot.
        actual = Math.Round(Extantes - cuantos, 3)
        Select Case dilu
            Case "Ajuste"
                Dim ext = Math.Round(CDbl(t3.Text) * Extantes, decTot)
                Dim ext2 = Math.Round(CDbl(t3.Text) * actual, decTot)
                ' Column order is relied on elsewhere: 3 is cost, 5 is quantity, 11 is lot, 13 and
                ' 14 are size and colour. CDbl raises InvalidCastException if t3 is not numeric.
                ' The cost column is not rounded.
                dbajuste.Rows.Add(t1.Text, t2.Text, t3.Text, CDbl(t3.Text) * cuantos, lblorigen.Text, cuantos, t5.Text, TextBox2.Text,
                                  t4.Text, Val(lblserial.Text), "", lblnlote.Text, lblfechalote.Text, lbllATALLA.Text, lblelcolor.Text, Val(txttip.Text), Extantes, actual, ext, ext2)
            Case "Traslado"
                Dim ext = Math.Round(CDbl(te3.Text) * Extantes, decTot)
                Dim ext2 = Math.Round(CDbl(te3.Text) * actual, decTot)
                ' Same layout shifted one column by the destination label: 3 is cost, 6 is
                ' quantity, 12 is lot, 14 and 15 are size and colour.
                dbtrl.Rows.Add(te1.Text, te2.Text, te3.Text, CDbl(te3.Text) * cuantos, lblori.Text, lbldest.Text, cuantos, CDbl(te5.Text), txtfecha.Text, te4.Text, Val(lblserial.Text),
                               "", lblnlote.Text, lblfechalote.Text, lbllATALLA.Text, lblelcolor.Text, Val(txttip1.Text), Extantes, actual, ext, ext2)
            Case "Sucursal"

        End Select
    End Function
    ''' <summary>
    ''' The label text serves as the running sum. Non-numeric cells are skipped, and rounding
    ''' happens only once, at the end. Example: quantities 2 and 3.5 with costs 8 and 14 show 5.5
    ''' and 22.
    ''' </summary>
    Public Sub suma_autoconsumo()
        lbltotalc.Text = 0
        lblcostost.Text = 0
        ' An Int16 counter caps the loop at 32767 rows; a larger grid overflows.
        For i As Int16 = 0 To dbajuste.Rows.Count - 1
            If IsNumeric(dbajuste.Item(5, i).Value) Then lbltotalc.Text = CDbl(lbltotalc.Text) + CDbl(dbajuste.Item(5, i).Value)
            If IsNumeric(dbajuste.Item(3, i).Value) Then lblcostost.Text = CDbl(lblcostost.Text) + CDbl(dbajuste.Item(3, i).Value)
        Next i
        lbltotalc.Text = Math.Round(CDbl(lbltotalc.Text), decTot)
        lblcostost.Text = Math.Round(CDbl(lblcostost.Text), decTot)
    End Sub

    ''' <summary>
    ''' Same totalling for transfers, reading quantity from column 6 instead of 5.
    ''' </summary>
    Public Sub suma_traslado()
        lblc1.Text = 0
        lbltc1.Text = 0
        For i As Int16 = 0 To dbtrl.Rows.Count - 1
            If IsNumeric(dbtrl.Item(6, i).Value) Then lblc1.Text = CDbl(lblc1.Text) + CDbl(dbtrl.Item(6, i).Value)
            If IsNumeric(dbtrl.Item(3, i).Value) Then lbltc1.Text = CDbl(lbltc1.Text) + CDbl(dbtrl.Item(3, i).Value)
        Next i
        lblc1.Text = Math.Round(CDbl(lblc1.Text), decTot)
        lbltc1.Text = Math.Round(CDbl(lbltc1.Text), decTot)
    End Sub
    ''' <summary>
    ''' True if any row's first cell equals cod. It scans every row without stopping early. subji
    ''' must be a DataGridView or the cast fails.
    ''' </summary>
    Public Function comprobarCodigO(ByVal cod As String, ByVal subji As Object) As Boolean
        Dim subj As DataGridView = subji
        Dim swe As Boolean = False
        For i As Integer = 0 To subj.Rows.Count - 1
            If subj.Item(0, i).Value = cod Then
                swe = True
            End If
        Next
        Return swe
    End Function

    ''' <summary>
    ''' The lot column is picked by grid name: 11 for dbajuste and 12 for any other grid, matching
    ''' ADDFila's two layouts.
    ''' </summary>
    Public Function ComprobarCodigOylote(ByVal cod As String, ByVal ellote As String, ByVal subji As Object) As Boolean
        Dim subj As DataGridView = subji
        Dim swe As Boolean = False
        Dim colum As Integer = 11, Xtotalote As Double
        Dim us As String = subj.Name.ToString()
        If us <> "dbajuste" Then colum = 12
        ' Side effect: lbltotallote receives the quantity summed over every row with this code
        ' whose lot text is longer than one character, whatever that lot is. Example: lots A1 with
        ' 3 and B2 with 2 show 5.
        lbltotallote.Text = 0
        For i As Integer = 0 To subj.Rows.Count - 1
            ' And evaluates both comparisons on each row.
            If subj.Item(0, i).Value = cod And subj.Item(colum, i).Value = ellote Then
                swe = True
            End If
            If subj.Item(0, i).Value = cod And CStr(subj.Item(colum, i).Value).Length > 1 Then
                Dim xcol As Int16 = 5
                ' Quantity sits in column 5 for adjustments and column 6 for transfers.
                If colum = 12 Then xcol = 6
                If IsNumeric(subj.Item(xcol, i).Value) Then Xtotalote = Xtotalote + CDbl(subj.Item(xcol, i).Value)
            End If
        Next
        lbltotallote.Text = Xtotalote
        Return swe
    End Function
    ''' <summary>
    ''' True only when code, size and colour all match in one row. Size and colour sit in columns 13
    ''' and 14 for dbajuste and in 14 and 15 otherwise.
    ''' </summary>
    Public Function ComprobarCodigOTyC(ByVal cod As String, ByVal ltalla As String, ByVal lcolor As String, ByVal subji As Object) As Boolean
        Dim subj As DataGridView = subji
        Dim swe As Boolean = False
        Dim colum As Integer = 13, Xtotalote As Double
        Dim us As String = subj.Name.ToString()
        If us <> "dbajuste" Then colum = 14
        lbltotaltyc.Text = 0
        For i As Integer = 0 To subj.Rows.Count - 1
            If subj.Item(0, i).Value = cod And subj.Item(colum, i).Value = ltalla And subj.Item(colum + 1, i).Value = lcolor Then
                swe = True
            End If
            If subj.Item(0, i).Value = cod And CStr(subj.Item(colum, i).Value).Length > 1 And CStr(subj.Item(colum, i).Value).Length > 1 Then
            End If
        Next
        lbltotaltyc.Text = Xtotalote
        Return swe
    End Function

    ''' <summary>
    ''' Blanks every key except Enter, so the combo changes only by picking from the list. Enter
    ''' then moves on to Button2.
    ''' </summary>
    Private Sub cmborigenA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmborigenA.KeyPress
        Dim a As Char = e.KeyChar
        If a = Chr(13) Then
        Else
            e.KeyChar = ""
        End If
        If e.KeyChar = ChrW(13) Then Button2.Focus()
    End Sub

    Private Sub cmborigenA_GotFocus(sender As Object, e As System.EventArgs) Handles cmborigenA.GotFocus
        ' Empties the system clipboard each time one of these combos gets focus, leaving nothing
        ' to paste into it.
        My.Computer.Clipboard.Clear()
    End Sub

    Private Sub cmbe4_GotFocus(sender As Object, e As System.EventArgs) Handles cmbe4.GotFocus
        My.Computer.Clipboard.Clear()
    End Sub

    Private Sub cmbe7_GotFocus(sender As Object, e As System.EventArgs) Handles cmbe7.GotFocus
        My.Computer.Clipboard.Clear()
    End Sub

    ''' <summary>
    ''' Enter moves along the chain txt1, cmbmotivo, txt2, cmborigenA and then Button2.
    ''' </summary>
    Private Sub txt1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt1.KeyPress
        If e.KeyChar = ChrW(13) Then cmbmotivo.Focus()
    End Sub

    Private Sub cmbmotivo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmotivo.KeyPress
        If e.KeyChar = ChrW(13) Then txt2.Focus()
    End Sub

    Private Sub txt2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt2.KeyPress
        If e.KeyChar = ChrW(13) Then cmborigenA.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Does nothing while cmdproceder is disabled, and an origin must be chosen. Focus moves to
        ' txtcant before the modal dialog, so it is there when the dialog closes.
        If cmdproceder.Enabled = False Then Exit Sub
        If lblorigen.Text = "¡No se ha Seleccionado origen!" Or lblorigen.Text = Nothing Then
            MsgBox("¡Debe seleccionar el origen de los productos", 48, "Autoconsumo")
            Exit Sub
        End If
        txtcant.Focus()
        Busqueda.Tag = "28"
        Busqueda.lblllamada.Text = "Autoconsumo"
        Busqueda.btnadd.Enabled = True
        Busqueda.ShowDialog()
    End Sub

    Private Sub txtcant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcant.KeyPress
        ' "UNI" items accept only whole numbers. Other units also accept a decimal mark, and Enter
        ' submits through btnagrega.
        If t4.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0"c To "9"c, Chr(8), Chr(13)  '//Permite los numeros,retroseso,enter
                Case Else
                    e.KeyChar = ""
            End Select
        Else
            ' Either '.' or ',' is replaced by the character whose code Cambiadecimales returns.
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            Select Case e.KeyChar
                Case "0"c To "9"c, Chr(8), Chr(13), ","c, "."c '//Permite los numeros y retroseso
                Case Else
                    e.KeyChar = ""
            End Select
        End If
        If e.KeyChar = ChrW(13) Then btnagrega.PerformClick()
    End Sub

    ''' <summary>
    ''' Transfer version of txtcant_KeyPress, keyed on te4 and submitting through cmdagrg.
    ''' </summary>
    Private Sub txtc1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtc1.KeyPress
        If te4.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0"c To "9"c, Chr(8), Chr(13)  '//Permite los numeros,retroseso,enter
                Case Else
                    e.KeyChar = ""
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            Select Case e.KeyChar
                Case "0"c To "9"c, Chr(8), Chr(13), ","c, "."c '//Permite los numeros y retroseso
                Case Else
                    e.KeyChar = ""
            End Select
        End If
        If e.KeyChar = ChrW(13) Then cmdagrg.PerformClick()
    End Sub

    Private Sub dbtrl_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dbtrl.MouseUp
        If dbtrl.Rows.Count < 1 Then Exit Sub
        ' Stores the clicked row for the delete handler. The menu appears only while cmdpr is
        ' enabled.
        slrow2 = dbtrl.CurrentRow.Index
        If cmdpr.Enabled = True Then
            EliminarFilaToolStripMenuItem.Text = "Eliminar Registro"
            ModificarToolStripMenuItem.Text = "Modificar Registro"
            cmstr.Show(dbtrl, e.Location)
        End If
    End Sub

    Private Sub dbajust_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dbajuste.MouseUp
        If dbajuste.Rows.Count < 1 Then Exit Sub
        slrow1 = dbajuste.CurrentRow.Index
        If cmdproceder.Enabled = True Then
            ' The trailing spaces in these texts are how the delete handler tells an adjustment
            ' row from a transfer row, so they must stay.
            EliminarFilaToolStripMenuItem.Text = "Eliminar Registro "
            ModificarToolStripMenuItem.Text = "Modificar Registro "
            cmstr.Show(dbajuste, e.Location)
        End If
    End Sub

    Private Sub EliminarFilaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarFilaToolStripMenuItem.Click
        Dim Number As Int16
        ' With the trailing space this is the adjustment grid; any other text deletes from dbtrl.
        If EliminarFilaToolStripMenuItem.Text = "Eliminar Registro " Then
            ' Style 36 is a question icon with Yes/No buttons.
            Number = MsgBox("Codigo # " & dbajuste.Item(0, slrow1).Value & " - " & dbajuste.Item(1, slrow1).Value & vbCrLf _
                            & "¿Confirme que desea eliminar este Item?", 36, "Autoconsumo")
            If Number = vbYes Then
                dbajuste.Rows.RemoveAt(slrow1)
                suma_autoconsumo()
                ' Once the last row is gone, the header controls are unlocked again.
                If dbajuste.Rows.Count = 0 Then AutoprotecC(True)
            End If
        Else
            Number = MsgBox("Codigo # " & dbtrl.Item(0, slrow2).Value & " - " & dbtrl.Item(1, slrow2).Value & vbCrLf _
                            & "¿Confirme que desea eliminar este Item?", 36, "Traslados")
            If Number = vbYes Then
                dbtrl.Rows.RemoveAt(slrow2)
                suma_traslado()
                If dbtrl.Rows.Count = 0 Then AutoprotecT(True)
            End If
        End If
    End Sub

    Private Sub cmborigenA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmborigenA.SelectedIndexChanged
        ' Button2 reads this label to know whether an origin was chosen.
        lblorigen.Text = cmborigenA.SelectedItem
    End Sub

    Private Sub EstadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EstadoToolStripMenuItem.Click
        If EstadoToolStripMenuItem.Text = "Ocupado" Then MsgBox("¡Se esta realizando una Operación!", 16, "Traslados y Ajustes")
    End Sub
    ''' <summary>
    ''' Enables or disables the transfer header and its buttons as one group. It is called with True
    ''' when dbtrl becomes empty.
    ''' </summary>
    Private Sub AutoprotecT(ByVal truep As Boolean)
        TXTE1.Enabled = truep
        CMBE2.Enabled = truep
        txte3.Enabled = truep
        cmbe4.Enabled = truep
        txte5.Enabled = truep
        txte6.Enabled = truep
        cmbe7.Enabled = truep
        txte8.Enabled = truep
        txte9.Enabled = truep
        txte10.Enabled = truep
        grp2.Enabled = truep
        cmdpr.Enabled = truep
        cmdcl.Enabled = truep
        chkorden.Enabled = truep
    End Sub
    ''' <summary>
    ''' Empties the transfer fields and grid and puts back the placeholder labels that btn1 tests.
    ''' </summary>
    Private Sub LimpiarTRaslado()
        TXTE1.Text = Nothing
        CMBE2.Text = Nothing
        txte3.Text = Nothing
        cmbe4.Text = Nothing
        txte5.Text = Nothing
        txte6.Text = Nothing
        cmbe7.Text = Nothing
        txte8.Text = Nothing
        txte9.Text = Nothing
        txtfecha.Text = Nothing
        txtfirma.Text = Nothing
        txtnro.Text = Nothing
        lblori.Text = "¡No se ha Seleccionado origen!"
        lbldest.Text = "¡No se ha Seleccionado Destino!"
        dbtrl.Rows.Clear()
    End Sub
    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
        ' The checks run in order: origin, destination, the two must differ, then the responsible,
        ' receiver and reason fields. The first failure shows a message, focuses the field and
        ' exits. Only then is Busqueda opened in transfer mode.
        If cmdpr.Enabled = False Then Exit Sub
        If lblori.Text = "¡No se ha Seleccionado origen!" Or lblori.Text = Nothing Then
            MsgBox("¡Debe seleccionar el origen de los productos", 48, "Traslados")
            Exit Sub
        End If
        If lbldest.Text = "¡No se ha Seleccionado Destino!" Or lbldest.Text = Nothing Then
            MsgBox("¡Debe seleccionar el Destino de los productos", 48, "Traslados")
            Exit Sub
        End If
        ' Picking the same place as origin and destination is refused.
        If lblori.Text = lbldest.Text Then MsgBox("¡El origen y el destino no puede ser el mismo!", 48, "Traslados") : cmbe4.Focus() : Exit Sub
        If TXTE1.Text = "" Then MsgBox("¡Debe haber un responsable para esta acción!", 48, "Traslados") : TXTE1.Focus() : Exit Sub
        If txte5.Text = "" Then MsgBox("¡Alguien debe recibir este traslado!", 48, "Traslados") : txte5.Focus() : Exit Sub
        If CMBE2.Text = "" Then MsgBox("¡Debe especificar un motivo!", 48, "Traslados") : CMBE2.Focus() : Exit Sub
        txtc1.Focus()
        Busqueda.Tag = "28"
        Busqueda.lblllamada.Text = "Traslados"
        Busqueda.btnadd.Enabled = True
        Busqueda.ShowDialog()
    End Sub
End Class
