' Collects product label entries into the grid db1, keeps a running total of label quantities,
' stores and reloads the list as tab-separated .prc text files, and prints it with the page
' handler for the chosen template. Every part of the form relies on the same grid column order:
' code, description, price, quantity, reference, date, tax type. adjustetiquet turns the label
' size in centimetres into the shared Vwidth/Vheigh values, which the roll-paper branch of Imp_E
' later uses as page height. Before a print or preview starts, Imp_E resets the shared counters
' (maxItems, maximoTotal, ItemsImpresos, linea and others) and then attaches one of rs1, rs2, rs3
' or Term1 as the PrintPage handler.
Imports System.Text
Imports System.Drawing.Printing
Partial Public Class etiquet
    Inherits System.Windows.Forms.Form

    Public Sub adjustetiquet()

        ' A width or height that is not numeric falls back to 5.5 x 3, so the multiplications
        ' below always receive a number.
        If Not IsNumeric(txtw.Text) Then
            txtw.Text = 5.5
        End If
        If Not IsNumeric(txth.Text) Then
            txth.Text = 3
        End If

        ' A recognised template name overwrites whatever size was typed. Any other name, such as a
        ' custom one, keeps the typed or fallback size. The sheet names must match Imp_E's strings
        ' character for character, including their mixed use of commas and dots.
        If cmbcombo.Text = "Termica 1 Rollo (5,5 cm x 3 cm)" Then
            txtw.Text = 5.5
            txth.Text = 3
        ElseIf cmbcombo.Text = "Termica 1 Rollo (3,18 cm x 2,54 cm)" Then
            txtw.Text = 3.18
            txth.Text = 2.54
        ElseIf cmbcombo.Text = "Termica 1 Rollo (5,5 cm x 1,5 cm)" Then
            txtw.Text = 5.5
            txth.Text = 1.5
        ElseIf cmbcombo.Text = "Termica 1 Rollo (2,5 cm x 1,5 cm)" Then
            txtw.Text = 2.5
            txth.Text = 1.5
        ElseIf cmbcombo.Text = "Carta I 30 Etiq. Hoja (5 x 2.5 cm)" Then
            txtw.Text = 5
            txth.Text = 2.5
        ElseIf cmbcombo.Text = "Carta II 50 Etiq. Hoja (3.7 x 2.5 cm)" Then
            txtw.Text = 3.7
            txth.Text = 2.5
        ElseIf cmbcombo.Text = "Carta III 18 Etiq. Hoja (6,7 x 4.2 cm)" Then
            txtw.Text = 6.7
            txth.Text = 4.2
        End If

        ' Vcmts scales centimetres into the units used by the labels and pb1. With a factor of 40,
        ' for example, 5.5 x 3 becomes 220 x 120. The value is rounded to two decimals, and the
        ' Width/Height assignments convert it to whole numbers.
        lblw.Text = Math.Round(txtw.Text * Vcmts, 2)
        lblh.Text = Math.Round(txth.Text * Vcmts, 2)
        Vwidth = lblw.Text
        Vheigh = lblh.Text
        pb1.Width = lblw.Text
        pb1.Height = lblh.Text

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only the first failing check shows a message and gets focus, and no row is added until
        ' every field passes.
        If txtcode.Text = "" Then
            MsgBox("¡No existe ningún producto para agregar!", MsgBoxStyle.Exclamation, "Agregar Productos")
            txtcode.Focus()

        ElseIf txtdescribe.Text = "" Then
            MsgBox("¡No existe descripción para el producto actual!", MsgBoxStyle.Exclamation, "Agregar Productos")
            txtdescribe.Focus()

        ElseIf Not IsNumeric(txtcant.Text) Then
            MsgBox("¡Cantidad incorrecta de etiquetas!", MsgBoxStyle.Exclamation, "Agregar Productos")
            txtcant.Focus()
        ElseIf CInt(txtcant.Text) < 1 Then
            MsgBox("¡Cantidad incorrecta de etiquetas!", MsgBoxStyle.Exclamation, "Agregar Productos")
            txtcant.Focus()
        ElseIf Not IsNumeric(txtprecio.Text) Then
            MsgBox("¡Precio incorrecto!", MsgBoxStyle.Exclamation, "Agregar Productos")
            txtprecio.Focus()

        ElseIf cmbiva.Text = "" Then
            MsgBox("¡Debe especificar el Tipo de " & modMaster.IVApais.ToString & "!", MsgBoxStyle.Exclamation, "Agregar Productos")
            cmbiva.Focus()

        Else

            ' This column order (0 to 6) is what sumar1, LEtiquetasGuarda, EtiquetasOpen and
            ' db1_DoubleClick index by number. The code and description are stored in upper case,
            ' and the quantity is stored as an Integer.
            db1.Rows.Add(txtcode.Text.ToUpper, txtdescribe.Text.ToUpper, txtprecio.Text, CInt(txtcant.Text), txtref.Text, date1.Text, cmbiva.Text)

            sumar1()
            ' Saves automatically after each addition only while the loaded list is named
            ' Reserva.prc. The save always goes to the RLocaL path, whatever folder the list was
            ' loaded from.
            If lblreserva.Text = "Reserva.prc" Then
                LEtiquetasGuarda(modMaster.RLocaL & "Reserva.prc")
            End If

            txtcode.Text = ""
            txtdescribe.Text = ""
            txtprecio.Text = ""
            txtcant.Text = ""
            txtref.Text = ""
            cmbiva.Text = ""
            ' After a successful add, the date is reset to the date shown on the main form.
            date1.Text = main.lblfecaja.Text
            txtcode.Focus()
        End If


    End Sub
    ''' <summary>
    ''' Adds up column 3 (quantity) across all rows with Val, so both Integer cells and text loaded
    ''' from files count. Non-numeric text adds 0, and "5abc" adds 5. With rows of 3 and 5 the label
    ''' shows 8. Imp_E reads this label as maximoTotal.
    ''' </summary>
    Public Sub sumar1()
        Dim total As Long
        Dim i As Integer

        For i = 0 To db1.RowCount - 1
            total = total + Val(db1.Item(3, i).Value)
        Next

        lbltotalA.Text = total

    End Sub
    Private Sub ImprimirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripMenuItem.Click

        ' Nothing happens for an empty grid. The template chosen in lblplantilla decides which
        ' page handler prints.
        If db1.Rows.Count = 0 Then Exit Sub

        If lblplantilla.Text = "" Then
            MsgBox("¡No existe ninguna plantilla de configuración Seleccionada!", MsgBoxStyle.Information, "Configurar Etiqueta")
            Exit Sub
        End If
        Dim nombrepersonalizado As String
        nombrepersonalizado = lblplantilla.Text

        Imp_E(nombrepersonalizado, True)

    End Sub


    ''' <summary>
    ''' Chooses the layout by exact name: the three letter-size sheets set maxItems to 30, 50 or 18.
    ''' Any other name is printed as a roll with one label per page. When EF is True the print
    ''' dialog is used, and when it is False a preview opens. Each call builds a new PrintDocument,
    ''' so handlers never pile up across calls.
    ''' </summary>
    Private Sub Imp_E(ByVal enombre As String, ByVal EF As Boolean)

        Dim pagesSettings As New PageSettings
        Dim PrintPreview As New PrintPreviewDialog
        Dim PrintDlg As New PrintDialog
        Dim pd10 As New PrintDocument
        ControladorImpresion.Usar(pd10)
        PrintDlg.UseEXDialog = True

        If enombre = "Carta I 30 Etiq. Hoja (5 x 2.5 cm)" Then
            maxItems = 30
            maximoTotal = Val(lbltotalA.Text)
            ItemsImpresos = 0
            ItemsActuales = 0
            PorActual = 0
            ' This is the index of the last grid row, so 4 rows give 3.
            lineamaxima = Val(db1.Rows.Count - 1)
            linea = 0

            Try
                pd10.DefaultPageSettings = pagesSettings
                PrintDlg.Document = pd10
                pd10.DefaultPageSettings.Landscape = False
                If EF = True Then  ' EF = True ,  se envia a impresora - EF = False , se envia a previsualizacion
                    ' The handler is attached only after OK, so cancelling leaves the document
                    ' unprinted and without a handler.
                    Dim result As DialogResult = PrintDlg.ShowDialog()
                    If (result = Windows.Forms.DialogResult.OK) Then
                        AddHandler pd10.PrintPage, AddressOf rs1
                        pd10.Print()
                    End If
                Else
                    AddHandler pd10.PrintPage, AddressOf rs1
                    PrintPreview.Document = pd10
                    PrintPreview.ShowDialog()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        ElseIf enombre = "Carta II 50 Etiq. Hoja (3.7 x 2.5 cm)" Then
            maxItems = 50
            maximoTotal = Val(lbltotalA.Text)
            ItemsImpresos = 0
            ItemsActuales = 0
            PorActual = 0
            lineamaxima = Val(db1.Rows.Count - 1)
            linea = 0

            Try
                pd10.DefaultPageSettings = pagesSettings
                PrintDlg.Document = pd10
                pd10.DefaultPageSettings.Landscape = False
                If EF = True Then
                    Dim result As DialogResult = PrintDlg.ShowDialog()
                    If (result = Windows.Forms.DialogResult.OK) Then
                        AddHandler pd10.PrintPage, AddressOf rs2
                        pd10.Print()
                    End If
                Else
                    AddHandler pd10.PrintPage, AddressOf rs2
                    PrintPreview.Document = pd10
                    PrintPreview.ShowDialog()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf enombre = "Carta III 18 Etiq. Hoja (6,7 x 4.2 cm)" Then
            maxItems = 18
            maximoTotal = Val(lbltotalA.Text)
            ItemsImpresos = 0
            ItemsActuales = 0
            PorActual = 0
            lineamaxima = Val(db1.Rows.Count - 1)
            linea = 0

            Try
                pd10.DefaultPageSettings = pagesSettings
                PrintDlg.Document = pd10
                pd10.DefaultPageSettings.Landscape = False
                If EF = True Then
                    Dim result As DialogResult = PrintDlg.ShowDialog()
                    If (result = Windows.Forms.DialogResult.OK) Then
                        AddHandler pd10.PrintPage, AddressOf rs3
                        pd10.Print()
                    End If
                Else
                    AddHandler pd10.PrintPage, AddressOf rs3
                    PrintPreview.Document = pd10
                    PrintPreview.ShowDialog()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        Else

            Try

                ' PaperSize works in hundredths of an inch. The width is fixed at 208 and the
                ' height comes from Vheigh, so adjustetiquet must have run for the height to match
                ' the label.
                Dim papelpersonal As New System.Drawing.Printing.PaperSize(enombre, 208, Vheigh)
                pd10.DefaultPageSettings = pagesSettings
                pd10.DefaultPageSettings.Landscape = False
                pd10.DefaultPageSettings.PaperSize = papelpersonal
                ' On a roll each page carries a single label.
                maxItems = 1
                maximoTotal = Val(lbltotalA.Text)
                ItemsImpresos = 0
                ItemsActuales = 0
                PorActual = 0
                lineamaxima = Val(db1.Rows.Count - 1)
                linea = 0

                PrintDlg.Document = pd10
                If EF = True Then
                    Dim result As DialogResult = PrintDlg.ShowDialog()
                    If (result = Windows.Forms.DialogResult.OK) Then

                        AddHandler pd10.PrintPage, AddressOf Term1
                        pd10.Print()

                    End If
                Else
                    AddHandler pd10.PrintPage, AddressOf Term1
                    PrintPreview.Document = pd10
                    PrintPreview.ShowDialog()
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try


        End If

    End Sub
    ''' <summary>
    ''' Exceptions during saving are swallowed without a message. lbldress remembers the path of the
    ''' last file saved.
    ''' </summary>
    Private Sub GuardarPedidoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarPedidoToolStripMenuItem.Click

        If db1.Rows.Count = 0 Then Exit Sub

        Dim guardar As New SaveFileDialog
        guardar.Title = "Guardar Grupo de Etiquetas"
        guardar.Filter = "Archivos internos de DordaBex |*.prc"
        Try
            If (guardar.ShowDialog = Windows.Forms.DialogResult.OK) Then
                LEtiquetasGuarda(guardar.FileName)
                lbldress.Text = guardar.FileName
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' lbldress changes only when the load succeeds. sumar1 runs even after a cancel, so the total
    ''' always matches the grid.
    ''' </summary>
    Private Sub AbrirPedidoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirPedidoToolStripMenuItem.Click
        Dim guardar As New OpenFileDialog
        guardar.Title = "Abrir Grupo de Etiquetas"
        guardar.Filter = "Archivos internos de DordaBex |*.prc"

        Try
            If (guardar.ShowDialog = Windows.Forms.DialogResult.OK) Then
                If EtiquetasOpen(guardar.FileName) = True Then
                    lbldress.Text = guardar.FileName
                End If
            End If

            sumar1()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Clearing the rows raises RowsRemoved, which resets the total to 0.
    ''' </summary>
    Private Sub AgregarClienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgregarClienteToolStripMenuItem.Click
        lbldress.Text = Nothing
        db1.Rows.Clear()
        txtcode.Focus()
    End Sub
    ''' <summary>
    ''' Writes one line per row with the seven column values joined by tabs. A tab inside a
    ''' description would shift the columns when the file is read back. The file number 1 is shared
    ''' with EtiquetasOpen, so the two must not run at the same time.
    ''' </summary>
    Private Sub LEtiquetasGuarda(ByVal Whoruta As String)

        Try

            FileOpen(1, Whoruta, OpenMode.Output)
            Dim idex As Integer
            For idex = 0 To db1.Rows.Count - 1

                PrintLine(1, db1(0, idex).Value & vbTab & db1(1, idex).Value & vbTab & db1(2, idex).Value & vbTab & db1(3, idex).Value & vbTab & db1(4, idex).Value & vbTab & db1(5, idex).Value & vbTab & db1(6, idex).Value)
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
            FileClose(1)
        Finally
            FileClose(1)
        End Try

    End Sub
    ''' <summary>
    ''' The grid is cleared before reading, so a failure partway through leaves only the rows read
    ''' so far. It returns True only after every line has been added and the total recomputed.
    ''' </summary>
    Private Function EtiquetasOpen(ByVal Whoruta As String) As Boolean

        Dim linea As New StringBuilder
        Dim mensaje() As String

        Try

            db1.Rows.Clear()
            FileOpen(1, Whoruta, OpenMode.Input)
            While Not EOF(1)
                ReDim mensaje(5)
                linea.Length = 0
                ' Two tabs are appended so that lines without a tax-type field still split into at
                ' least seven parts. For example, six fields plus the two tabs give eight parts,
                ' with part 6 empty. A line with fewer than five fields leaves no part 6; the
                ' exception this raises makes the load fail.
                linea.Append(LineInput(1) & vbTab & vbTab)
                mensaje = Split(linea.ToString, vbTab)

                ' An empty tax type becomes EXENTO or IVA1 depending on IsContribuyente.
                If mensaje(6) = "" Then
                    If IsContribuyente = False Then
                        mensaje(6) = "EXENTO"
                    Else
                        mensaje(6) = "IVA1"
                    End If
                End If

                ' The quantity is added as text here, and sumar1 handles that through Val.
                db1.Rows.Add(mensaje(0), mensaje(1), mensaje(2), mensaje(3), mensaje(4), mensaje(5), mensaje(6))
            End While
            FileClose(1)
            sumar1()
            Return True
        Catch ex As Exception
            ' A missing Reserva.prc is normal at Load, so only a file that exists is reported.
            If My.Computer.FileSystem.FileExists(Whoruta) Then MsgBox(ex.Message)
            FileClose(1)
            Return False

        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' slrow records the current row and is later used by db1_DoubleClick.
    ''' </summary>
    Private Sub db1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.Click ' capta la posicion
        If db1.Rows.Count < 1 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyDown ' capta la posicion
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles db1.RowsRemoved
        ' When the last row is removed, the total label is reset to zero.
        If db1.Rows.Count = 0 Then
            lbltotalA.Text = 0
            Exit Sub
        End If
        ' If rows remain, the total is recomputed from them.
        sumar1()
    End Sub

    ''' <summary>
    ''' Delete passes the selected list entry to deletefila, and only while the grid has rows.
    ''' </summary>
    Private Sub ListBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles list1.KeyUp

        If db1.RowCount = 0 Then Exit Sub

        If e.KeyCode = Windows.Forms.Keys.Delete Then

            deletefila(list1.SelectedItem)

        End If

    End Sub

    ''' <summary>
    ''' Loads the named file from the Servicios/cde folder under RGlobaL &amp; Empfolder. lblreserva
    ''' keeps the name so that Button1 can tell whether to save automatically. It is cleared if the
    ''' load fails.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles list1.SelectedIndexChanged

        lblreserva.Text = list1.SelectedItem
        If EtiquetasOpen(RGlobaL & Empfolder & "Servicios/cde/" & list1.SelectedItem) = False Then
            lblreserva.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Opens the search form tagged as called from "Etiquetas", with its add button enabled.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Busqueda.lblllamada.Text = "Etiquetas"
        Busqueda.btnadd.Enabled = True
        Busqueda.TextBox1.Focus()
        Busqueda.Show()
    End Sub

    ''' <summary>
    ''' Moves the row at slrow back into the entry fields and removes it from the grid. To edit a
    ''' row, the user takes it out, changes it and adds it again with Button1.
    ''' </summary>
    Private Sub db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.DoubleClick
        If db1.RowCount = 0 Then Exit Sub
        txtcode.Text = db1.Item(0, slrow).Value
        txtdescribe.Text = db1.Item(1, slrow).Value
        txtprecio.Text = db1.Item(2, slrow).Value
        txtcant.Text = db1.Item(3, slrow).Value
        txtref.Text = db1.Item(4, slrow).Value
        date1.Text = db1.Item(5, slrow).Value
        cmbiva.Text = db1.Item(6, slrow).Value
        ' RemoveAt raises RowsRemoved, which also recomputes the total.
        db1.Rows.RemoveAt(slrow)
        sumar1()
    End Sub
    ''' <summary>
    ''' Enter moves focus along a fixed chain: code, description, price, then tax type. From
    ''' quantity it goes to reference, date and Button1.
    ''' </summary>
    Private Sub txtcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcode.KeyPress
        If e.KeyChar = Chr(13) Then
            txtdescribe.Focus()
        End If
    End Sub
    Private Sub txtdescribe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdescribe.KeyPress
        If e.KeyChar = Chr(13) Then
            txtprecio.Focus()
        End If
    End Sub
    Private Sub txtprecio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio.KeyPress
        ' Either separator key is replaced by the character code that Cambiadecimales returns.
        If e.KeyChar = "." Or e.KeyChar = "," Then ' Si presiona "." o "," los cambia a "," por defecto
            e.KeyChar = Chr(modMaster.Cambiadecimales(e.KeyChar))
        End If

        ' Only digits, backspace, Enter, comma and period pass. Assigning "" to the Char gives the
        ' null character, which drops the key.
        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter), ",", "."
            Case Else
                e.KeyChar = ""
        End Select


        If e.KeyChar = Chr(13) Then
            cmbiva.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Quantity accepts digits only, so decimals and signs cannot be typed.
    ''' </summary>
    Private Sub txtcant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcant.KeyPress

        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter)
            Case Else
                e.KeyChar = ""
        End Select

        If e.KeyChar = Chr(13) Then
            txtref.Focus()
        End If
    End Sub

    Private Sub txtref_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtref.KeyPress

        If e.KeyChar = Chr(13) Then
            date1.Focus()
        End If
    End Sub

    Private Sub date1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles date1.KeyPress

        If e.KeyChar = Chr(13) Then
            Button1.Focus()
        End If
    End Sub

    Private Sub cmdsalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsalvar.Click

        ' A template is saved only with a name and non-zero numeric sizes. It is applied only
        ' after GuardaNiConf reports success.
        If cmbcombo.Text = "" Then
            MsgBox("¡No ha seleccionado ninguna plantilla (Tamaño de Etiquetas)!", MsgBoxStyle.Exclamation, "Datos incompletos")
        ElseIf Not IsNumeric(txtw.Text) OrElse Not IsNumeric(txth.Text) OrElse CDbl(txtw.Text) = 0 OrElse CDbl(txth.Text) = 0 Then
            MsgBox("¡No existe un tamaño de etiqueta valido para almacenar!", MsgBoxStyle.Exclamation, "Tamaño de etiqueta incorrecto")
        Else
            If GuardaNiConf(cmbcombo.Text) = True Then
                MsgBox("¡Configuración Almacenada Satisfactoriamente!", MsgBoxStyle.Information, "Almacenar configuración")
                AplicaRConf(cmbcombo.Text)
            End If
        End If

    End Sub

    Private Sub cmbpre_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbpre.SelectedIndexChanged

        ' Only "Personalizada" unlocks the custom size group. Any other choice locks it and loads
        ' that preset through DefaulT_config.
        If cmbpre.Text = "Personalizada" Then
            gppersonal.Enabled = True
        Else
            gppersonal.Enabled = False
            DefaulT_config(cmbpre.Text)
        End If

    End Sub


End Class
