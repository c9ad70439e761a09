' Handles output and supplier entry for a purchase order, with two grid and file comparers.
' Printing, PDF export and e-mail each require grid rows in db1 and a saved order number, and
' export and e-mail both build the PDF through MyPagina_PDF from the same form fields. A supplier
' lookup by RIF fills the header fields from the proveedores table. Pressing Enter walks focus
' down the header fields in a fixed order, and removing lines or editing the withholding boxes
' calls SumaOrden to recompute the totals. OrdenarColumnaNumerica sorts grid rows by a numeric
' column, and FileInfoComparer orders file paths by last write time.
Imports System.IO
Partial Public Class orden
    Inherits System.Windows.Forms.Form

    Private Sub ImprimirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripMenuItem.Click
        ' Val returns 0 for empty or non-numeric text, so an order whose number label was never
        ' filled counts as unsaved and is blocked by the next check.
        If db1.Rows.Count = 0 Then Exit Sub
        If Val(lblordennro.Text) = 0 Then
            MsgBox("¡Debe guardar la Orden de Compra antes de ejecutar esta Operación!", MsgBoxStyle.Exclamation, "Orden sin número")
            Exit Sub
        End If


        Dim frm As New Facturacion
        ' Except for its trailing False, the argument list matches the PDFOrdenCompra call in
        ' MyPagina_PDF after that call's leading file path, so a new field has to be added to both
        ' calls; lbldate.Text is passed twice in both.
        frm.OrdendeCompra(lblordennro.Text, "", db1, LBLSUBtotal.Text, lbltotalventa.Text, 0, 0, 0, 0, False, txtprov.Text.ToUpper, txtrifprov.Text, txtdir.Text, txttelef.Text, lbldate.Text, lbldate.Text, txtmail.Text, cmbmedio.Text, txtref.Text, txtdetails.Text, lblretenido.Text, lbltotalarticulos.Text, 0, lblb1.Text, lblb2.Text, lblb3.Text, lblb4.Text, lblex.Text, lbli1.Text, lbli2.Text, lbli3.Text, lbli4.Text, Mone.ToString, txtivaret.Text, txtislr.Text, False)
    End Sub

    ''' <summary>
    ''' Generates the order PDF into the local folder and opens the enviarcorreo dialog with
    ''' recipient, subject, attachment path and body prefilled; the same guards as printing apply
    ''' first.
    ''' </summary>
    Private Sub EnviarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarToolStripMenuItem.Click
        If db1.RowCount = 0 Then Exit Sub

        If Val(lblordennro.Text) = 0 Then
            MsgBox("¡Debe guardar la Orden de Compra antes de ejecutar esta Operación!", MsgBoxStyle.Exclamation, "Orden sin número")
            Exit Sub
        End If

        If txtmail.Text <> "" Then enviarcorreo.txtrecip.Text = txtmail.Text
        ' The file name is appended directly to RLocaL with no separator added, so order 15 gives
        ' RLocaL followed by "Orden de Compra 15.pdf".
        Dim rutaarchivoenviar As String = (RLocaL + "Orden de Compra " + lblordennro.Text + ".pdf")
        If MyPagina_PDF(rutaarchivoenviar) = True Then
            ' Checks that the generated file really exists before it is offered as the attachment,
            ' even when generation reported success.
            If My.Computer.FileSystem.FileExists(rutaarchivoenviar) Then
                If txtmail.Text <> "" Then enviarcorreo.txtrecip.Text = txtmail.Text
                enviarcorreo.TextBox1.Text = ("Orden de Compra a: " + txtprov.Text.ToUpper)
                enviarcorreo.TextBox2.Text = rutaarchivoenviar
                ' The body ends with the company name, RIF and phone taken from the global values
                ' NombreEmpresa, RifEmpresa and TelEmpresa, one per line.
                enviarcorreo.TextBox3.Text = "Sres. " + txtprov.Text + " _" + vbNewLine + vbNewLine + "Envio ANEXO de Orden de Compra " + lblordennro.Text + vbNewLine + "De parte de: " + NombreEmpresa.ToString + vbNewLine + RifEmpresa.ToString + vbNewLine + TelEmpresa.ToString
                enviarcorreo.txtrecip.Focus()
                ' Modal, so this handler waits until the mail dialog is closed.
                enviarcorreo.ShowDialog()
            Else
                MsgBox("Imposible enviar este archivo", MsgBoxStyle.Exclamation, "Error de Datos")
            End If
        Else
            MsgBox("No se pudo preparar el archivo", MsgBoxStyle.Exclamation, "Error al preparar")
        End If
    End Sub

    ''' <summary>
    ''' Returns exactly the Boolean from dPdf.PDFOrdenCompra, writing to the path in donde;
    ''' exceptions raised by it reach the caller, which the export handler catches in its Try block.
    ''' </summary>
    Private Function MyPagina_PDF(ByVal donde As String) As Boolean
        Dim archivo As String

        Dim pp As New dPdf()

        archivo = donde
        If pp.PDFOrdenCompra(archivo, lblordennro.Text, db1, LBLSUBtotal.Text, lbltotalventa.Text, 0, 0, 0, 0, False, txtprov.Text.ToUpper, txtrifprov.Text, txtdir.Text, txttelef.Text, lbldate.Text, lbldate.Text, txtmail.Text, cmbmedio.Text, txtref.Text, txtdetails.Text, lblretenido.Text, lbltotalarticulos.Text, 0, lblb1.Text, lblb2.Text, lblb3.Text, lblb4.Text, lblex.Text, lbli1.Text, lbli2.Text, lbli3.Text, lbli4.Text, Mone.ToString, txtivaret.Text, txtislr.Text) = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Fills the supplier header fields from the first proveedores row whose RIF, with hyphens
    ''' stripped, equals bfind. An empty bfind or a failed connection returns without touching any
    ''' field.
    ''' </summary>
    Friend Sub LocalProveedores(ByVal bfind As String)
        If bfind = "" Then Exit Sub
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Sub
        'ELIMINAMIENTO INICIAL
        myData = New DataTable
        'DEFINIR SQL
        myCommand.Connection = CoN
        ' Only the stored value has its hyphens removed, so bfind must be given without hyphens:
        ' stored "J-1234" matches input "J1234" but not "J-1234".
        myCommand.CommandText = "select sproid, snombre, srif, stelefono, sdireccion, scorreo from proveedores where replace(srif,'-','') = @bfind;"
        ' myCommand is shared, so the old parameters must be cleared before adding @bfind or a
        ' second call would define it twice.
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bfind", bfind)
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            ' With no match the fields keep what the user typed; with several matches only the
            ' first row is used.
            If myData.Rows.Count > 0 Then
                txtprov.Text = myData.Rows(0).Item("snombre").ToString
                txtrifprov.Text = myData.Rows(0).Item("srif").ToString
                txttelef.Text = myData.Rows(0).Item("stelefono").ToString
                ' Val turns a non-numeric id into 0.
                txtidprov.Text = Val(myData.Rows(0).Item("sproid").ToString)
                txtdir.Text = myData.Rows(0).Item("sdireccion").ToString
                txtmail.Text = myData.Rows(0).Item("scorreo").ToString
            End If
            CN_Close(CoN)
        Catch ex As Exception
            ' Errors are swallowed after closing the connection, so a failure partway through the
            ' fill can leave some fields updated and others not.
            CN_Close(CoN)
        End Try
    End Sub

    Private Sub txtrifprov_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrifprov.KeyPress
        ' Enter runs the lookup on the RIF as typed, then moves on to the supplier name; Enter in
        ' the later header fields passes focus on through address, mail, phone, payment medium,
        ' reference and details to RadioButton1.
        If e.KeyChar = Chr(13) Then

            LocalProveedores(txtrifprov.Text)
            txtprov.Focus()
        End If
    End Sub

    Private Sub txtprov_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprov.KeyPress
        If e.KeyChar = Chr(13) Then
            txtdir.Focus()
        End If
    End Sub

    Private Sub txtdir_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdir.KeyPress
        If e.KeyChar = Chr(13) Then
            txtmail.Focus()
        End If
    End Sub

    Private Sub txtmail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmail.KeyPress
        If e.KeyChar = Chr(13) Then
            txttelef.Focus()
        End If
    End Sub

    Private Sub txttelef_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttelef.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbmedio.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Each GotFocus/LostFocus pair in this group highlights the active input in light green and
    ''' restores the system window colour when focus leaves.
    ''' </summary>
    Private Sub cmbmedio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbmedio.GotFocus
        cmbmedio.BackColor = Color.LightGreen
    End Sub

    Private Sub cmbmedio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbmedio.LostFocus
        cmbmedio.BackColor = System.Drawing.SystemColors.Window
    End Sub

    Private Sub txtref_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtref.GotFocus
        txtref.BackColor = Color.LightGreen
    End Sub

    Private Sub txtref_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtref.LostFocus
        txtref.BackColor = System.Drawing.SystemColors.Window
    End Sub

    Private Sub txtdetails_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdetails.GotFocus
        txtdetails.BackColor = Color.LightGreen
    End Sub

    Private Sub txtdetails_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdetails.LostFocus
        txtdetails.BackColor = System.Drawing.SystemColors.Window
    End Sub

    Private Sub txtconcepto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtconcepto.GotFocus
        txtconcepto.BackColor = Color.LightGreen
    End Sub

    Private Sub txtconcepto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtconcepto.LostFocus
        txtconcepto.BackColor = System.Drawing.SystemColors.Window
    End Sub

    Private Sub pxiva_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles pxiva.GotFocus
        pxiva.BackColor = Color.LightGreen
    End Sub

    Private Sub pxiva_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles pxiva.LostFocus
        pxiva.BackColor = System.Drawing.SystemColors.Window
    End Sub

    Private Sub txtprecio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio.GotFocus
        txtprecio.BackColor = Color.LightGreen
    End Sub

    Private Sub txtprecio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio.LostFocus
        txtprecio.BackColor = System.Drawing.SystemColors.Window
    End Sub

    Private Sub txtcant_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcant.GotFocus
        ' Selecting the whole quantity on entry lets a new number replace the old one instead of
        ' being appended to it.
        txtcant.SelectionStart = 0
        txtcant.SelectionLength = Len(txtcant.Text)
        txtcant.BackColor = Color.LightGreen
    End Sub

    Private Sub txtcant_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcant.LostFocus
        txtcant.BackColor = System.Drawing.SystemColors.Window
    End Sub

    Private Sub cmbmedio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmedio.KeyPress
        If e.KeyChar = Chr(13) Then
            txtref.Focus()
        End If
    End Sub

    Private Sub txtref_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtref.KeyPress
        If e.KeyChar = Chr(13) Then
            txtdetails.Focus()
        End If
    End Sub

    Private Sub txtdetails_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdetails.KeyPress
        If e.KeyChar = Chr(13) Then
            RadioButton1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Removes the grid row whose index is in slrow, recomputes the totals and disables the button,
    ''' so another removal needs the button enabled again.
    ''' </summary>
    Private Sub btndevol1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndevol1.Click
        If db1.RowCount = 0 Then Exit Sub
        db1.Rows.RemoveAt(slrow)
        SumaOrden()
        btndevol1.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears every order line at once and recomputes the totals, which now cover an empty grid.
    ''' </summary>
    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        If db1.RowCount = 0 Then Exit Sub
        db1.Rows.Clear()
        SumaOrden()
    End Sub

    Private Sub txtivaret_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtivaret.TextChanged
        ' Recomputes only while the user is typing in the box, so text assigned from code, for
        ' example by SumaOrden, does not start another recalculation.
        If txtivaret.Focused = False Then Exit Sub
        SumaOrden()
    End Sub

    Private Sub txtislr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtislr.TextChanged
        If txtislr.Focused = False Then Exit Sub
        SumaOrden()
    End Sub

    Private Sub txtivaret_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtivaret.KeyPress
        ' A dot or comma is first mapped through Cambiadecimales; then only digits, Backspace,
        ' Enter and the two separators get through, and any other key becomes a null character so
        ' the TextBox ignores it.
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0"c To "9"c, Chr(Keys.Back), Chr(Keys.Enter), ","c, "."c
                'Aceptamos el mensaje
            Case Else
                e.KeyChar = vbNullChar
                'No aceptamos otros caracteres
        End Select
        ' Enter is Chr(13), which the filter lets through, so it can move focus on to the ISLR
        ' box.
        If e.KeyChar = Chr(13) Then
            txtislr.Focus()
        End If
    End Sub

    Private Sub txtislr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtislr.KeyPress
        ' Same key filter as the IVA withholding box; here Enter sends focus to the toolbar.
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0"c To "9"c, Chr(Keys.Back), Chr(Keys.Enter), ","c, "."c
                'Aceptamos el mensaje
            Case Else
                e.KeyChar = vbNullChar
                'No aceptamos otros caracteres
        End Select
        If e.KeyChar = Chr(13) Then
            ToolStrip1.Focus()
        End If
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnProd.Click
        BuscarToolStripMenuItem.PerformClick()
    End Sub
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Reacts only when the radio button has focus, so a change made from code does not switch
        ' the entry mode.
        If RadioButton1.Focused = True Then
            shiwchopcion(0)
        End If
    End Sub
    ''' <summary>
    ''' A value of 0 selects product-search mode, where manual line fields are disabled and BtnProd
    ''' gets focus; any other value enables manual concept, quantity, price and tax entry and
    ''' disables BtnProd.
    ''' </summary>
    Private Sub shiwchopcion(ByVal alo As Int16)
        If alo = 0 Then
            txtconcepto.Enabled = False
            txtcant.Enabled = False
            txtprecio.Enabled = False
            pxiva.Enabled = False
            Btnadd.Enabled = False
            BtnProd.Enabled = True
            BtnProd.Focus()
        Else
            txtconcepto.Enabled = True
            txtcant.Enabled = True
            txtprecio.Enabled = True
            pxiva.Enabled = True
            Btnadd.Enabled = True
            BtnProd.Enabled = False
            txtconcepto.Focus()
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Focused = True Then
            shiwchopcion(1)
        End If
    End Sub

    Private Sub orden_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        txtrifprov.Focus()
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        ' The form is closed and then disposed, so it cannot be shown again.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        ' Same guards as printing: there must be order lines and the order must carry a nonzero
        ' number.
        If db1.Rows.Count = 0 Then Exit Sub
        If Val(lblordennro.Text) = 0 Then
            MsgBox("¡Debe guardar la Orden de Compra antes de ejecutar esta Operación!", MsgBoxStyle.Exclamation, "Orden sin número")
            Exit Sub
        End If

        Dim sf As New SaveFileDialog
        sf.Title = "Exportar Orden de Compra"
        sf.Filter = "Archivo PDF(*.pdf) |*.pdf"
        ' Errors from the dialog or from PDF generation, and a False result, are shown in a
        ' message.
        Try
            If sf.ShowDialog() = DialogResult.OK Then
                If MyPagina_PDF(sf.FileName) = True Then
                    MsgBox("Archivo Exportado Satisfactoriamente", MsgBoxStyle.Information, "Proceso Satisfactorio")
                Else
                    MsgBox("No se pudo exportar el archivo", MsgBoxStyle.Exclamation, "Error al exportar")
                End If
            End If
        Catch ex As Exception
            MsgBox("No se pudo exportar el archivo: " + ex.Message, MsgBoxStyle.Exclamation, "Error al exportar")
        End Try
    End Sub
End Class
''' <summary>
''' Sorts DataGridView rows by the cell in column Col read as a whole number, with SortOrderModifier
''' giving 1 for ascending and -1 for descending.
''' </summary>
Public Class OrdenarColumnaNumerica

    Implements IComparer

    Private SortOrderModifier As Integer = 1
    Private Col As Integer = 0

    ''' <summary>
    ''' SortOrder.None matches neither branch and leaves the modifier at 1, so it sorts ascending.
    ''' </summary>
    Public Sub New(ByVal sortOrder As SortOrder, ByVal columna As Integer)
        Col = columna
        If (sortOrder = Windows.Forms.SortOrder.Descending) Then
            SortOrderModifier = -1
        ElseIf (sortOrder = Windows.Forms.SortOrder.Ascending) Then
            SortOrderModifier = 1
        End If
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

        Dim DataGridViewRow1 As DataGridViewRow = CType(x, DataGridViewRow)
        Dim DataGridViewRow2 As DataGridViewRow = CType(y, DataGridViewRow)

        ' CLng must be able to convert both cells, or an exception is raised; fractions are
        ' rounded first. Comparing 7 with 12 gives Sign(-5) = -1, which becomes 1 when the order
        ' is descending, so 12 comes before 7.
        Return (Math.Sign(CLng(DataGridViewRow1.Cells(Col).Value) - CLng(DataGridViewRow2.Cells(Col).Value)) * SortOrderModifier)
    End Function
End Class
''' <summary>
''' Orders items by the last write time of the file at each item's ToString path, oldest first.
''' </summary>
Public Class FileInfoComparer
    Implements IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
        Implements IComparer.Compare

        ' Building a FileInfo for a path that does not exist raises no error here; such a file
        ' reports the earliest time FileInfo gives for missing files, so it sorts first.
        Dim fix As New IO.FileInfo(x.ToString)
        Dim fiy As New IO.FileInfo(y.ToString)

        Return DateTime.Compare(fix.LastWriteTime, fiy.LastWriteTime)


    End Function

End Class
