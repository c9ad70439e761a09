' Persists label-template settings as text files with one line per control, restores them onto the
' form, and remembers the last template and grid column widths in a local file. GuardaNiConf
' writes each value with a leading "p", and AplicaRConf strips that first character and reads the
' values back by position, so the write order and the read indices must stay in step. When a
' template file is missing or fails to load, DefaulT_config fills in values chosen by cmbpre, and
' adjustetiquet is called after every load path. Local_inicia and Local_Cierra share one local
' file: its first line is the template name and each later line is one column width. Every reader
' and writer uses file number 1, so none of them may run while another has it open.
Partial Public Class etiquet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes 25 lines to the file RGlobaL &amp; Empfolder &amp; "Servicios\CDB" &amp; name &amp;
    ''' ".dll", overwriting any existing file. Returns True on success and False if any exception
    ''' occurs while opening or writing.
    ''' </summary>
    Private Function GuardaNiConf(ByVal TUnombre As String) As Boolean
        Try
            '-------------
            FileOpen(1, RGlobaL & Empfolder & "Servicios\CDB" & TUnombre & ".dll", OpenMode.Output)
            '------------ Lista 
            PrintLine(1, "p" & cmbcombo.Text)
            PrintLine(1, "p" & ComboBox1.Text)
            PrintLine(1, "p" & cmbpre.Text)
            ' Concatenating a CheckState produces its numeric value, so Checked is written as
            ' "p1", Unchecked as "p0" and Indeterminate as "p2". AplicaRConf turns these back with
            ' Val.
            PrintLine(1, "p" & chkbarra.CheckState)
            PrintLine(1, "p" & chkfecha.CheckState)
            PrintLine(1, "p" & chkdatos.CheckState)
            '-----------
            PrintLine(1, "p" & chkl1.CheckState)
            PrintLine(1, "p" & chkl2.CheckState)
            PrintLine(1, "p" & chkl3.CheckState)
            '------------
            PrintLine(1, "p" & txtli1.Text)
            PrintLine(1, "p" & txtli2.Text)
            PrintLine(1, "p" & txtli3.Text)
            '------------
            PrintLine(1, "p" & txtprex.Text)
            '------------
            PrintLine(1, "p" & txtw.Text)
            PrintLine(1, "p" & txth.Text)
            '-----------
            PrintLine(1, "p" & nu1.Value)
            PrintLine(1, "p" & nu2.Value)
            PrintLine(1, "p" & nu3.Value)
            '-----------------------------
            PrintLine(1, "p" & chkcut.CheckState)
            PrintLine(1, "p" & chkiva.CheckState)
            PrintLine(1, "p" & chkreconer.CheckState)

            PrintLine(1, "p" & chkcut.CheckState)
            PrintLine(1, "p" & chkcut.CheckState)


            PrintLine(1, "p" & chkcut.CheckState)
            PrintLine(1, "p" & chkcut.CheckState)


            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function


    ''' <summary>
    ''' Returns True only when the file exists and every value is applied without an exception. In
    ''' both failure paths it clears lblplantilla, sets the prefix to "PMVP" and applies defaults.
    ''' </summary>
    Private Function AplicaRConf(ByVal TUnombre As String) As Boolean

        Dim lconf(25) As String
        Dim LAconf As String = RGlobaL & Empfolder & "Servicios\CDB" & TUnombre & ".dll"
        If My.Computer.FileSystem.FileExists(LAconf) = False Then
            lblplantilla.Text = ""
            txtprex.Text = "PMVP"
            ' lconf is still empty at this point. DefaulT_config ignores its argument anyway and
            ' chooses its branch from cmbpre.Text.
            DefaulT_config(lconf(2))
            adjustetiquet()
            Return False
        End If

        Try
            '------------
            FileOpen(1, LAconf, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            '------------ 
            Dim i As Int16
            ' A file longer than 26 lines overflows lconf and throws. Control then goes to the
            ' Catch block, which applies defaults.
            Do Until EOF(1)
                ' Mid from position 2 removes the "p" prefix. A line holding only "p" becomes an
                ' empty string.
                lconf(i) = Mid(LineInput(1), 2) : i += 1
            Loop
            ComboBox1.Text = lconf(1)
            cmbpre.Text = lconf(2)

            ' Val turns the saved digit back into a CheckState. For example "1" gives Checked, and
            ' an empty or missing entry gives 0, which is Unchecked.
            chkbarra.CheckState = Val(lconf(3))
            chkfecha.CheckState = Val(lconf(4))
            chkdatos.CheckState = Val(lconf(5))

            '-----------
            chkl1.CheckState = Val(lconf(6))
            chkl2.CheckState = Val(lconf(7))
            chkl3.CheckState = Val(lconf(8))
            '------------
            txtli1.Text = lconf(9)
            txtli2.Text = lconf(10)
            txtli3.Text = lconf(11)
            '------------
            txtprex.Text = lconf(12)

            ' A prefix equal to the third caption is replaced. For example, a prefix of "Precio"
            ' with txtli3 set to "Precio" becomes "P.M.V.P".
            If txtprex.Text = txtli3.Text Then txtprex.Text = "P.M.V.P"

            '------------
            If IsNumeric(lconf(13)) Then txtw.Text = lconf(13)
            If IsNumeric(lconf(14)) Then txth.Text = lconf(14)
            '-----------
            If IsNumeric(lconf(15)) Then nu1.Value = lconf(15) Else nu1.Value = 6
            If IsNumeric(lconf(16)) Then nu2.Value = lconf(16) Else nu2.Value = 6
            If IsNumeric(lconf(17)) Then nu3.Value = lconf(17) Else nu3.Value = 6

            '-----------------------------
            If Val(lconf(18)) > 1 Then lconf(18) = 1
            chkcut.CheckState = Val(lconf(18))
            '-----------------------------
            If Val(lconf(19)) > 1 Then lconf(19) = 1
            chkiva.CheckState = Val(lconf(19))
            '-----------------------------
            If Val(lconf(20)) > 1 Then lconf(20) = 0
            chkreconer.CheckState = Val(lconf(20))

            ' A non-empty lblplantilla marks a template as loaded, and the preview menu requires
            ' it.
            lblplantilla.Text = TUnombre

            FileClose(1)
            adjustetiquet()
            Return True
        Catch ex As Exception
            FileClose(1)
            lblplantilla.Text = ""
            txtprex.Text = "PMVP"
            DefaulT_config(lconf(2))
            adjustetiquet()
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' The parameter is not used. "Estilo 1" sets the third caption to "Precio", and every other
    ''' style sets it to "Referencia". All branches check the six boxes, uncheck reconer and set the
    ''' three sizes to 6.
    ''' </summary>
    Private Sub DefaulT_config(ByVal TUnombre As String)
        '------------------------------------------
        If cmbpre.Text = "Estilo 1" Then
            chkbarra.CheckState = CheckState.Checked
            chkfecha.CheckState = CheckState.Checked
            chkdatos.CheckState = CheckState.Checked
            '-----------
            chkl1.CheckState = CheckState.Checked
            chkl2.CheckState = CheckState.Checked
            chkl3.CheckState = CheckState.Checked
            '------------ nombres de etiquetas
            chkreconer.CheckState = CheckState.Unchecked
            txtli1.Text = "Codigo"
            txtli2.Text = "Descripción"
            txtli3.Text = "Precio"
            '----------- medidas
            nu1.Value = 6
            nu2.Value = 6
            nu3.Value = 6
        ElseIf cmbpre.Text = "Estilo 2" Then
            chkbarra.CheckState = CheckState.Checked
            chkfecha.CheckState = CheckState.Checked
            chkdatos.CheckState = CheckState.Checked
            '---------- 
            chkreconer.CheckState = CheckState.Unchecked
            chkl1.CheckState = CheckState.Checked
            chkl2.CheckState = CheckState.Checked
            chkl3.CheckState = CheckState.Checked
            '------------ nombres de etiquetas
            txtli1.Text = "Codigo"
            txtli2.Text = "Descripción"
            txtli3.Text = "Referencia"

            '----------- medidas
            nu1.Value = 6
            nu2.Value = 6
            nu3.Value = 6
        Else
            chkbarra.CheckState = CheckState.Checked
            chkfecha.CheckState = CheckState.Checked
            chkdatos.CheckState = CheckState.Checked
            '---------- 
            chkreconer.CheckState = CheckState.Unchecked
            chkl1.CheckState = CheckState.Checked
            chkl2.CheckState = CheckState.Checked
            chkl3.CheckState = CheckState.Checked
            '------------ nombres de etiquetas
            txtli1.Text = "Codigo"
            txtli2.Text = "Descripción"
            txtli3.Text = "Referencia"
            '----------- medidas
            nu1.Value = 6
            nu2.Value = 6
            nu3.Value = 6
        End If
        '------------------------------------------

    End Sub
    ''' <summary>
    ''' Exits silently when the local file is absent, which leaves the designer's column widths in
    ''' place. The file is expected to hold the template name followed by one width per column.
    ''' </summary>
    Public Sub Local_inicia()
        If My.Computer.FileSystem.FileExists(RLocaL & "B8Tet8LI.DAT") = False Then Exit Sub
        Dim linex(10) As String
        Dim i As Int32
        Try
            '---------------------------------------------
            FileOpen(1, RLocaL & "B8Tet8LI.DAT", OpenMode.Input)
            '----------------------------------------------
            Do Until EOF(1)
                ' More than 11 lines overflow linex and throw, which sends control to the Catch
                ' block and its default widths.
                linex(i) = LineInput(1) : i = i + 1
            Loop
            '---------------------------------------------

            lblplantilla.Text = linex(0)
            ' The combo box is set to show the restored template name.
            cmbcombo.Text = lblplantilla.Text

            ' A missing width line gives Val of 0. A DataGridView column rejects a width below its
            ' MinimumWidth, so the read ends in the Catch block.
            db1.Columns(0).Width = Val(linex(1))
            db1.Columns(1).Width = Val(linex(2))
            db1.Columns(2).Width = Val(linex(3))
            db1.Columns(3).Width = Val(linex(4))
            db1.Columns(4).Width = Val(linex(5))
            db1.Columns(5).Width = Val(linex(6))
            db1.Columns(6).Width = Val(linex(7))
        Catch ex As Exception
            FileClose(1)
            lblplantilla.Text = ""
            db1.Columns(0).Width = 100
            db1.Columns(1).Width = 100
            db1.Columns(2).Width = 200
            db1.Columns(3).Width = 100
            db1.Columns(4).Width = 50
            db1.Columns(5).Width = 50
            db1.Columns(6).Width = 70
        Finally
            FileClose(1)
        End Try
    End Sub
    '==================================
    Private Sub Local_Cierra()
        ' Writes the template name, then the width of every column in index order, which is the
        ' layout Local_inicia reads. Failures are ignored.
        Try
            FileOpen(1, RLocaL & "B8Tet8LI.DAT", OpenMode.Output)
            PrintLine(1, lblplantilla.Text)
            Dim i As Integer
            For i = 0 To db1.Columns.Count - 1
                PrintLine(1, db1.Columns(i).Width)
            Next
            FileClose(1)
        Catch ex As Exception
            Exit Sub
        Finally
            FileClose(1)
        End Try
    End Sub
    ''' <summary>
    ''' Each caption label mirrors its combo box text only while the matching checkbox is checked.
    ''' Otherwise the label is blanked.
    ''' </summary>
    Private Sub txtli1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtli1.SelectedIndexChanged
        If chkl1.CheckState = CheckState.Unchecked Then Label15.Text = "" Else Label15.Text = txtli1.Text
    End Sub

    Private Sub txtli2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtli2.SelectedIndexChanged
        If chkl2.CheckState = CheckState.Unchecked Then Label17.Text = "" Else Label17.Text = txtli2.Text
    End Sub

    Private Sub txtli3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtli3.SelectedIndexChanged
        If chkl3.CheckState = CheckState.Unchecked Then Label20.Text = "" Else Label20.Text = txtli3.Text
    End Sub

    ''' <summary>
    ''' The checkbox handlers apply the same rule as the combo box handlers, so the preview stays
    ''' consistent whichever control changes.
    ''' </summary>
    Private Sub chkl1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkl1.CheckedChanged
        If chkl1.CheckState = CheckState.Unchecked Then
            Label15.Text = ""
        Else : Label15.Text = txtli1.Text
        End If
    End Sub

    Private Sub chkl2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkl2.CheckedChanged
        If chkl2.CheckState = CheckState.Unchecked Then
            Label17.Text = ""
        Else : Label17.Text = txtli2.Text
        End If
    End Sub

    Private Sub chkl3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkl3.CheckedChanged
        If chkl3.CheckState = CheckState.Unchecked Then
            Label20.Text = ""
        Else : Label20.Text = txtli3.Text
        End If
    End Sub

    ''' <summary>
    ''' The data and date previews show "Si" or "No" to reflect their checkboxes.
    ''' </summary>
    Private Sub chkdatos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkdatos.CheckedChanged
        If chkdatos.CheckState = CheckState.Unchecked Then
            Label24.Text = "No"
        Else
            Label24.Text = "Si"
        End If
    End Sub

    Private Sub chkfecha_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkfecha.CheckedChanged
        If chkfecha.CheckState = CheckState.Unchecked Then
            Label22.Text = "No"
        Else
            Label22.Text = "Si"
        End If
    End Sub

    ''' <summary>
    ''' When checked, the barcode preview shows the ComboBox1 text instead of "Si".
    ''' </summary>
    Private Sub chkbarra_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkbarra.CheckedChanged
        If chkbarra.CheckState = CheckState.Unchecked Then
            Label13.Text = "No"
        Else
            Label13.Text = ComboBox1.Text
        End If
    End Sub

    Private Sub VistaPreviaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VistaPreviaToolStripMenuItem.Click
        ' Preview needs at least one grid row and a loaded template. The template name is passed
        ' to Imp_E together with False.
        If db1.Rows.Count = 0 Then Exit Sub
        If lblplantilla.Text = "" Then
            MsgBox("¡No existe ninguna plantilla de configuración Seleccionada!", MsgBoxStyle.Information, "Configurar Etiqueta")
            Exit Sub
        End If
        Imp_E(lblplantilla.Text, False)
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()

    End Sub

    '------------------------------------------------------------
    Private Sub eliminar_archivitos(ByVal dataChet As String)
        ' Creates the folder if it is absent, then deletes only the top-level *.prc files. An
        ' exception stops the loop silently, so some files may remain.
        Try
            If My.Computer.FileSystem.DirectoryExists(dataChet) = False Then
                My.Computer.FileSystem.CreateDirectory(dataChet)
            End If
            For Each Filex As String In My.Computer.FileSystem.GetFiles(dataChet, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "*.prc")
                My.Computer.FileSystem.DeleteFile(Filex)
            Next
        Catch ex As Exception
        End Try

    End Sub

    Private Sub EliminarHistorialDeEtiquetasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarHistorialDeEtiquetasToolStripMenuItem.Click
        ' The file list is refreshed after deletion so it shows the emptied folder.
        eliminar_archivitos(RGlobaL & Empfolder & "Servicios\cde\")
        mostrarFiles(RGlobaL & Empfolder & "Servicios\cde\")
    End Sub

    Private Sub txtw_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtw.KeyPress
        ' A typed period is converted to a comma before the filter runs. Only digits, Backspace,
        ' Enter and the separator get through, and every other key is replaced so it is not
        ' entered.
        If e.KeyChar = Chr(46) Then e.KeyChar = Chr(44) 'cambiar el punto por coma
        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
            Case Else
                e.KeyChar = ""
        End Select
    End Sub

    Private Sub txtH_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txth.KeyPress
        If e.KeyChar = Chr(46) Then e.KeyChar = Chr(44) 'cambiar el punto por coma
        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
            Case Else
                e.KeyChar = ""
        End Select
    End Sub

    ''' <summary>
    ''' On leaving the box, non-numeric text becomes 0, values above 10 are capped at 10, and the
    ''' result is rounded to two decimals. For example "12" becomes 10, and "3,456" in a
    ''' comma-decimal culture becomes 3,46. adjustetiquet then runs.
    ''' </summary>
    Private Sub txth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txth.LostFocus
        If Not IsNumeric(txth.Text) Then
            txth.Text = 0
        End If
        ' The text is converted to a number for this comparison, so it relies on the IsNumeric
        ' check above.
        If txth.Text > 10 Then
            txth.Text = 10
        End If
        txth.Text = Math.Round(CDbl(txth.Text), 2)
        adjustetiquet()
    End Sub

    Private Sub txtW_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtw.LostFocus
        If Not IsNumeric(txtw.Text) Then
            txtw.Text = 0
        End If
        If txtw.Text > 10 Then
            txtw.Text = 10
        End If
        txtw.Text = Math.Round(CDbl(txtw.Text), 2)
        adjustetiquet()
    End Sub


    ''' <summary>
    ''' Only acts if the named file exists under Servicios/cde. After deleting it, the handler
    ''' clears the reservation labels and the grid, reloads the list and selects its first entry if
    ''' there is one. Errors are swallowed.
    ''' </summary>
    Private Sub deletefila(ByVal linea1 As String)
        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Servicios/cde/" & linea1) = True Then
            Try
                '---ELIMINAR ARCHIVO
                My.Computer.FileSystem.DeleteFile(RGlobaL & Empfolder & "Servicios/cde/" & linea1)
                lblreserva.Text = ""
                lbldress.Text = Nothing
                db1.Rows.Clear()
                '-----
                mostrarFiles(RGlobaL & Empfolder & "Servicios\cde\")
                If list1.Items.Count > 0 Then
                    list1.SetSelected(0, True)
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Every key except Enter is suppressed. Enter moves focus to txtcant.
    ''' </summary>
    Private Sub cmbiva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbiva.KeyPress
        Select Case e.KeyChar
            Case ChrW(13)
            Case Else : e.KeyChar = ""
        End Select
        If e.KeyChar = ChrW(Keys.Return) Then txtcant.Focus()
    End Sub
    '========================REESCRIBIR BOTONES=================
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Each toolbar button forwards to its menu item through PerformClick, so the logic lives
        ' only in the menu handlers.
        AgregarClienteToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        AbrirPedidoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        VistaPreviaToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        ImprimirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton14.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        GuardarPedidoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub etiquet_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focus is given to the form once it is first shown.
        Me.Focus()
    End Sub

End Class
