' Keeps the purchase-order form's totals, export, save and open logic together. Adding a line
' (Btnadd) appends a grid row, then SumaOrden recomputes every row subtotal and the tax and
' retention labels, clear1 empties the entry fields and inicarOrden assigns an order number.
' Saving writes the order to a text file: one header line starting with "*" holds the form fields,
' and one line starting with "{" holds each grid row. Opening reads that format back and then
' calls SumaOrden again. Export, save and open all use VB file number 1, so only one of them can
' have a file open at a time.
Imports TfhkaNet
Imports System.Data.SqlClient
Imports System.Math
Partial Public Class orden
    Inherits System.Windows.Forms.Form
#Region "Suma de facturacion"
    ''' <summary>
    ''' Loops over every grid row and fixes up blank cells first. It then sets column 5 to
    ''' Round(column 0 × column 4, decTot) and adds that amount to one tax bucket chosen by the rate
    ''' in column 3. A rate of zero or less counts as exempt; a rate equal to IVA2, IVA3 or IVA4
    ''' goes to that bucket; any other positive rate goes to the IVA1 bucket and is taxed at IVA1.
    ''' For example, qty 2, price 10.5 and rate 16 (as IVA1) give a base of 21 and a tax of 3.36.
    ''' </summary>
    Friend Sub SumaOrden()
        Dim sumcant As Double = 0, esiva1 As Double = 0, esiva2 As Double = 0, esiva3 As Double = 0, esiva4 As Double = 0, exento As Double = 0
        Dim total, montoiva1, montoiva2, montoiva3, montoiva4 As Double
        ' The retention boxes are forced to numbers here because they are converted with CDbl when
        ' the net total is computed at the end.
        If Not IsNumeric(txtivaret.Text) Then txtivaret.Text = 0
        If Not IsNumeric(txtislr.Text) Then txtislr.Text = 0
        For ii As Int16 = 0 To db1.Rows.Count - 1
            ' A blank rate defaults to IVA1 and a blank quantity to 0, so the CDbl calls below
            ' cannot fail on these cells.
            If Not IsNumeric(db1.Item(3, ii).Value) Then db1.Item(3, ii).Value = IVA1
            If Not IsNumeric(db1.Item(0, ii).Value) Then db1.Item(0, ii).Value = 0
            Dim sub1 As Double
            If IsNumeric(db1.Item(4, ii).Value) Then
                sub1 = Round(CDbl(db1.Item(0, ii).Value) * CDbl(db1.Item(4, ii).Value), decTot)
            Else
                db1.Item(4, ii).Value = 0
                sub1 = 0
            End If
            db1.Item(5, ii).Value = sub1
            ' IVA2 is tested before IVA3 and IVA4, so if two of these rates have the same value,
            ' the earlier bucket takes the row.
            If CDbl(db1.Item(3, ii).Value) > 0 Then
                If CDbl(db1.Item(3, ii).Value) = IVA2 Then
                    If IsNumeric(db1.Item(5, ii).Value) Then
                        ' The rate passes through Format "00.00" and back, which rounds it to two
                        ' decimals before the percentage is applied.
                        esiva2 += CDbl(db1.Item(5, ii).Value) : montoiva2 += CDbl(db1.Item(5, ii).Value) * CDbl(Format(IVA2, "00.00")) / 100
                    End If
                ElseIf CDbl(db1.Item(3, ii).Value) = IVA3 Then
                    If IsNumeric(db1.Item(5, ii).Value) Then
                        esiva3 += CDbl(db1.Item(5, ii).Value) : montoiva3 += CDbl(db1.Item(5, ii).Value) * CDbl(Format(IVA3, "00.00")) / 100
                    End If
                ElseIf CDbl(db1.Item(3, ii).Value) = IVA4 Then
                    If IsNumeric(db1.Item(5, ii).Value) Then
                        esiva4 += CDbl(db1.Item(5, ii).Value) : montoiva4 += CDbl(db1.Item(5, ii).Value) * CDbl(Format(IVA4, "00.00")) / 100
                    End If
                Else
                    If IsNumeric(db1.Item(5, ii).Value) Then
                        esiva1 += CDbl(db1.Item(5, ii).Value) : montoiva1 += CDbl(db1.Item(5, ii).Value) * CDbl(Format(IVA1, "00.00")) / 100
                    End If
                End If
            Else
                If IsNumeric(db1.Item(5, ii).Value) Then
                    exento += CDbl(db1.Item(5, ii).Value)
                End If
            End If
            ' Quantities are summed without rounding; the total is only rounded to 3 decimals when
            ' it is shown.
            sumcant += CDbl(db1.Item(0, ii).Value)
        Next
        ' The subtotal includes the taxable bases and the exempt amount; taxes are shown
        ' separately in lblimpuestos.
        LBLSUBtotal.Text = My_Formati(esiva1 + esiva2 + esiva3 + esiva4 + exento, decTot, 1)
        lblb1.Text = My_Formati(esiva1, decTot, 1)
        lblb2.Text = My_Formati(esiva2, decTot, 1)
        lblb3.Text = My_Formati(esiva3, decTot, 1)
        lblb4.Text = My_Formati(esiva4, decTot, 1)
        lblex.Text = My_Formati(exento, decTot, 1)
        lbli1.Text = My_Formati(montoiva1, decTot, 1)
        lbli2.Text = My_Formati(montoiva2, decTot, 1)
        lbli3.Text = My_Formati(montoiva3, decTot, 1)
        lbli4.Text = My_Formati(montoiva4, decTot, 1)
        lblimpuestos.Text = My_Formati(montoiva1 + montoiva2 + montoiva3 + montoiva4, decTot, 1)
        ' The rate label shows "EX" when no tax was charged, the single rate's percentage when
        ' exactly one bucket has tax, and "MAS %" in every other case.
        If (montoiva1 = 0 And montoiva2 = 0 And montoiva3 = 0 And montoiva4 = 0) Then
            lbliva.Text = "EX"
        ElseIf (montoiva1 > 0 And montoiva2 = 0 And montoiva3 = 0 And montoiva4 = 0) Then
            lbliva.Text = Format(IVA1, "00.00") & " %"
        ElseIf (montoiva2 > 0 And montoiva1 = 0 And montoiva3 = 0 And montoiva4 = 0) Then
            lbliva.Text = Format(IVA2, "00.00") & " %"
        ElseIf (montoiva3 > 0 And montoiva1 = 0 And montoiva2 = 0 And montoiva4 = 0) Then
            lbliva.Text = Format(IVA3, "00.00") & " %"
        ElseIf (montoiva4 > 0 And montoiva1 = 0 And montoiva2 = 0 And montoiva3 = 0) Then
            lbliva.Text = Format(IVA4, "00.00") & " %"
        Else : lbliva.Text = "MAS %"
        End If
        ' Without IsAgenteIva, the VAT retention text box itself is overwritten with 0, not just
        ' ignored in the total.
        If Not IsAgenteIva Then txtivaret.Text = 0
        total = CDbl(txtivaret.Text) + CDbl(txtislr.Text)
        lblretenido.Text = My_Formati(total, decTot, 1)
        ' The net total is read back from the formatted labels: subtotal + taxes − retentions. For
        ' example, 100 + 16 − 12 = 104.
        lbltotalventa.Text = My_Formati(CDbl(LBLSUBtotal.Text) + CDbl(lblimpuestos.Text) - total, decTot, 1)
        lbltotalarticulos.Text = Math.Round(sumcant, 3)
    End Sub
#End Region
#Region "Exportar a Excel"
    ''' <summary>
    ''' An empty grid produces no file. Exceptions raised while the dialog is shown are swallowed
    ''' here, and ExportarReporte reports its own errors.
    ''' </summary>
    Private Sub ExportarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Dim SaveFileDialog1 As New SaveFileDialog
        SaveFileDialog1.Title = "Exportar Orden de compra"
        SaveFileDialog1.Filter = "Archivo de Excel (*.xls) |*.xls"
        Try
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ExportarReporte(SaveFileDialog1.FileName)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes plain text: company name, RIF, a blank gap, the supplier name, another gap, a
    ''' tab-separated header row from the column captions, then one tab-separated line per grid row.
    ''' Because PrintLine adds its own line break after vbCrLf, each gap is two empty lines.
    ''' </summary>
    Private Sub ExportarReporte(ByVal nfile As String)
        Try
            Dim sw As New System.Text.StringBuilder
            FileOpen(1, nfile, OpenMode.Output)
            PrintLine(1, NombreEmpresa.ToString())
            PrintLine(1, RifEmpresa.ToString())
            PrintLine(1, vbCrLf)
            PrintLine(1, txtprov.Text)
            PrintLine(1, vbCrLf)
            ' Resetting Length reuses the same builder for each output line instead of allocating
            ' a new one.
            sw.Length = 0
            For k As Int32 = 0 To db1.Columns.Count - 1
                sw.Append(db1.Columns.Item(k).HeaderText & vbTab)
            Next
            PrintLine(1, sw.ToString)
            Dim i As Integer = 0
            For ii = 0 To db1.Rows.Count - 1
                sw.Length = 0
                For k = 0 To db1.Columns.Count - 1
                    sw.Append(db1.Item(k, ii).Value & vbTab)
                Next
                PrintLine(1, sw.ToString)
            Next
            FileClose(1)
            MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Exportar informe desde ventas")
        Finally
            ' The Finally block closes file 1 on both the success path and the error path, so the
            ' shared file number is released before the next open.
            FileClose(1)
        End Try
    End Sub
#End Region
#Region "Buscar en Archivo de bd"
    ''' <summary>
    ''' Shows the shared Busqueda dialog modally, tagged with "28" and labelled as called from
    ''' "Orden", with its add button enabled.
    ''' </summary>
    Private Sub BuscarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarToolStripMenuItem.Click
        Busqueda.Tag = "28" : Busqueda.lblllamada.Text = "Orden"
        Busqueda.btnadd.Enabled = True
        Busqueda.TextBox1.Focus() : Busqueda.ShowDialog()
    End Sub
#End Region
#Region "Guradar"
    ''' <summary>
    ''' Validation runs in this order: supplier RIF, supplier name, then at least one grid row. Each
    ''' failure focuses the relevant field and stops. The date is always refreshed from main before
    ''' writing.
    ''' </summary>
    Private Sub GuardarPedidoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarPedidoToolStripMenuItem.Click
        If txtrifprov.Text = "" Then
            MsgBox("No puede almacenar una Orden sin datos del proveedor", MsgBoxStyle.Exclamation, "Datos incompletos") : txtrifprov.Focus() : Exit Sub
        End If
        If txtprov.Text = "" Then
            MsgBox("No puede almacenar una Orden sin datos del proveedor", MsgBoxStyle.Exclamation, "Datos incompletos") : txtprov.Focus() : Exit Sub
        End If
        If db1.Rows.Count = 0 Then
            MsgBox("No puede almacenar una Orden sin los datos de compra", MsgBoxStyle.Exclamation, "Datos incompletos") : txtconcepto.Focus() : Exit Sub
        End If
        ' An order that still has number 0 gets the next "n" number before it is written, so the
        ' number appears in the suggested file name and in the header line.
        If lblordennro.Text = 0 Then lblordennro.Text = AumentarNumbers("n"c)
        lbldate.Text = main.lblfecaja.Text
        ' An empty lblruta means the order has never been saved or opened, so the user is asked
        ' for a path. After that the path is remembered and later saves overwrite it without a
        ' dialog.
        If lblruta.Text = "" Then
            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.Title = "Guardar Orden de Compra"
            SaveFileDialog1.Filter = "Archivos internos de DordaBex |*.pst"
            SaveFileDialog1.FileName = "Orden de Compra " & lblordennro.Text
            Try
                If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If GuardarOrden(db1, SaveFileDialog1.FileName) = True Then
                        lblestado.Text = "Guardado"
                        lblruta.Text = SaveFileDialog1.FileName
                        Me.Text = "Orden de compra existente (" & lblruta.Text & ")"
                        MsgBox("¡Orden de Compra guardada Satisfactoriamente!", MsgBoxStyle.Information, "Orden de compra " & lblordennro.Text)
                    End If
                End If
            Catch ex As Exception

            End Try
        Else
            If GuardarOrden(db1, lblruta.Text) = True Then
                ' On repeat saves the confirmation appears only when the status was not already
                ' "Guardado", for example for an order that was opened ("Existente").
                If lblestado.Text <> "Guardado" Then MsgBox("¡Orden de Compra Almacenada Satisfactoriamente!", MsgBoxStyle.Information, "Orden de compra " & lblordennro.Text)
                Me.Text = "Orden de compra existente (" & lblruta.Text & ")"
                lblestado.Text = "Guardado"
            End If
        End If
    End Sub
#End Region
#Region "Abrir Archivo de"
    ''' <summary>
    ''' Clears the grid, then reads the file line by line. "*" lines fill the header fields and "{"
    ''' lines add a 7-field, tab-separated grid row; all other lines are ignored. Any exception,
    ''' such as a line with too few fields, clears lblruta and returns False, leaving whatever rows
    ''' were already loaded.
    ''' </summary>
    Private Function AbrirOrden(ByVal nfile As String) As Boolean
        Dim sw As New System.Text.StringBuilder
        Dim linea() As String
        Try
            db1.Rows.Clear()
            FileOpen(1, nfile, OpenMode.Input)
            Do While Not EOF(1)
                ' Split below replaces this array, so the number of fields actually present
                ' decides whether the indexing succeeds.
                ReDim linea(15)
                sw.Length = 0
                sw.Append(LineInput(1))
                If Strings.Left(sw.ToString, 1) = "*" Then
                    linea = Split(Mid(sw.ToString, 2), "^")
                    ' A numeric first field means the layout written by GuardarOrden. Otherwise a
                    ' second layout is assumed: name first, order number at index 3, no payment
                    ' medium, and the date taken from main.
                    If IsNumeric(linea(0)) Then
                        lblordennro.Text = linea(0)
                        txtrifprov.Text = linea(1)
                        txtprov.Text = linea(2)
                        txtidprov.Text = linea(3)
                        txtdir.Text = linea(4)
                        txtmail.Text = linea(5)
                        txttelef.Text = linea(6)
                        cmbmedio.Text = linea(7)
                        txtref.Text = linea(8)
                        txtdetails.Text = linea(9)
                        lbldate.Text = linea(10)
                        txtivaret.Text = linea(11)
                        txtislr.Text = linea(12)
                    Else
                        lblordennro.Text = linea(3)
                        txtrifprov.Text = linea(1)
                        txtprov.Text = linea(0)
                        txtidprov.Text = linea(2)
                        txtdir.Text = linea(5)
                        txtmail.Text = linea(4)
                        txttelef.Text = linea(6)
                        cmbmedio.Text = ""
                        txtref.Text = linea(7)
                        txtdetails.Text = linea(8)
                        lbldate.Text = main.lblfecaja.Text
                    End If
                ElseIf Strings.Left(sw.ToString, 1) = "{" Then
                    linea = Split(Mid(sw.ToString, 2), vbTab)
                    ' Columns 0 to 6 are loaded as stored. Column 5 is recomputed by SumaOrden
                    ' after a successful open.
                    db1.Rows.Add(linea(0), linea(1), linea(2), linea(3), linea(4), linea(5), linea(6))
                End If
            Loop
            Return True
        Catch ex As Exception
            FileClose(1)
            lblruta.Text = ""
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
#End Region
#Region "PAso2-Guardado del archivo"
    ''' <summary>
    ''' The caller passes a DataGridView as Object, and it is cast back here. The header puts "^"
    ''' after each of its 13 fields, trailing one included, matching the indexes that AbrirOrden
    ''' reads. Each row is "{" followed by columns 0 to 6 joined by tabs. Errors are shown, logged,
    ''' and return False so the caller does not mark the order as saved.
    ''' </summary>
    Private Function GuardarOrden(ByVal obji As Object, ByVal nfile As String) As Boolean
        Dim dbx As DataGridView = obji
        Try
            FileOpen(1, nfile, OpenMode.Output)
            PrintLine(1, "" & "*" & lblordennro.Text & "^" & txtrifprov.Text & "^" & txtprov.Text & "^" & txtidprov.Text & "^" & txtdir.Text & "^" & txtmail.Text & "^" & txttelef.Text & "^" & cmbmedio.Text & "^" & txtref.Text & "^" & txtdetails.Text & "^" & lbldate.Text & "^" & txtivaret.Text & "^" & txtislr.Text & "^")
            For ii As Int32 = 0 To dbx.Rows.Count - 1
                PrintLine(1, "" & "{" & dbx.Item(0, ii).Value & vbTab & dbx.Item(1, ii).Value & vbTab & dbx.Item(2, ii).Value & vbTab & dbx.Item(3, ii).Value & vbTab & dbx.Item(4, ii).Value & vbTab & dbx.Item(5, ii).Value & vbTab & dbx.Item(6, ii).Value)
            Next
            FileClose(1)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Errores_locales(Err.Number, ex.Message, "Guardando Orden de compra")
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
#End Region
#Region "Detect Key Enter"
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcant.KeyPress
        ' Pressing Enter in the quantity box adds the line, as if Btnadd had been clicked.
        If e.KeyChar = Chr(13) Then Btnadd.PerformClick()
    End Sub
    Private Sub Txtconcepto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtconcepto.KeyPress
        If e.KeyChar = Chr(13) Then pxiva.Focus()
    End Sub
    ''' <summary>
    ''' Every key except Enter is discarded, so the tax selection cannot be typed into. Enter moves
    ''' on to the price.
    ''' </summary>
    Private Sub pxiva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles pxiva.KeyPress
        Select Case e.KeyChar
            Case Chr(13)
            Case Else : e.KeyChar = Nothing
        End Select
        If e.KeyChar = Chr(13) Then txtprecio.Focus()
    End Sub
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio.KeyPress
        ' Either decimal key is replaced by the character that Cambiadecimales returns. Only
        ' digits, backspace, Enter, comma and period are then let through; Keys.D0 to Keys.D9 map
        ' to the characters '0' to '9'.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(Keys.D0) To Chr(Keys.D9), Chr(Keys.Back), Chr(Keys.Enter), _
            ","c, "."c
            Case Else : e.KeyChar = Nothing
        End Select
        If e.KeyChar = Chr(13) Then txtcant.Focus()
    End Sub
    ''' <summary>
    ''' Resets the entry fields after a line is added and puts focus back on the quantity, ready for
    ''' the next line.
    ''' </summary>
    Private Sub clear1()
        txtconcepto.Text = Nothing
        txtcant.Text = Nothing
        txtprecio.Text = Nothing
        pxiva.Text = ""
        txtcant.Focus()
    End Sub
#End Region
#Region "AddClient + -"
    ''' <summary>
    ''' Only the concept is required. A non-numeric quantity or price is turned into 0 later by
    ''' SumaOrden. The pxiva text picks the rate: "EXENTO" gives 0, and any unrecognised text falls
    ''' back to IVA1. Column 1 is left empty.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnadd.Click
        Dim ivax As Double
        If txtconcepto.Text = "" Then txtconcepto.Focus() : Exit Sub
        ivax = IVA1
        If pxiva.Text = "IVA1" Then
            ivax = IVA1
        ElseIf pxiva.Text = "IVA2" Then
            ivax = IVA2
        ElseIf pxiva.Text = "IVA3" Then
            ivax = IVA3
        ElseIf pxiva.Text = "IVA4" Then
            ivax = IVA4
        ElseIf pxiva.Text = "EXENTO" Then
            ivax = 0
        Else
            ivax = IVA1
        End If
        db1.Rows.Add(txtcant.Text, "", txtconcepto.Text, ivax, txtprecio.Text)
        ' inicarOrden runs after the row is added, so RowCount is above zero and the first line of
        ' a new order triggers numbering.
        SumaOrden() : clear1() : inicarOrden()
    End Sub
#End Region
    ''' <summary>
    ''' A blank order number becomes 0. A number of 0 is replaced with the next "n" number only once
    ''' the grid has rows; a non-zero number is never changed here.
    ''' </summary>
    Friend Sub inicarOrden()
        If lblordennro.Text = Nothing Then lblordennro.Text = 0
        If lblordennro.Text = 0 And db1.RowCount > 0 Then lblordennro.Text = AumentarNumbers("n"c)
    End Sub
    ''' <summary>
    ''' These toolbar buttons forward to the matching menu items with PerformClick, so each action
    ''' is handled in one place.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        AgregarClienteToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' On success the status becomes "Existente" and the path is stored in lblruta, so a later save
    ''' overwrites the same file. SumaOrden then rebuilds the subtotals and totals from the loaded
    ''' rows. Exceptions from the dialog are swallowed.
    ''' </summary>
    Private Sub AbrirPedidoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirPedidoToolStripMenuItem.Click
        Dim OpenFileDialog1 As New OpenFileDialog
        OpenFileDialog1.Title = "Abrir Orden de Compra"
        OpenFileDialog1.Filter = "Archivos internos de DordaBex |*.pst"
        Try
            If (OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                If AbrirOrden(OpenFileDialog1.FileName) = True Then
                    lblestado.Text = "Existente"
                    lblruta.Text = OpenFileDialog1.FileName
                    Me.Text = "Orden de Compra existente (" & lblruta.Text & ")"
                    SumaOrden()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        AbrirPedidoToolStripMenuItem.PerformClick()
    End Sub
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        GuardarPedidoToolStripMenuItem.PerformClick()
    End Sub
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        EnviarToolStripMenuItem.PerformClick()
    End Sub
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        ExportarToolStripMenuItem.PerformClick()
    End Sub
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ImprimirToolStripMenuItem.PerformClick()
    End Sub
End Class
