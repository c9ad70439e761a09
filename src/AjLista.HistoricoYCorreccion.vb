' Builds and fills a historical grid from a tab-separated file, then recolours and recomputes
' every row of the main grid and writes the resulting counts and totals to labels. It also opens
' the adjustment dialog for the chosen row and records one transfer row in the database from
' totals of the historical grid. Cell clicks and key presses store the current row index in slrow,
' and Enter or a double click hand that index to serieOpcionesBUsqueda. dondeestoy selects which
' summing routine ends Corregir.
Imports Microsoft.VisualBasic
Imports MySql.Data.MySqlClient
Imports System.IO.File
Imports System.Drawing.Printing
Imports System.Text

Partial Public Class AjLista
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row index recorded by CellClick and KeyDown. It starts at 0, and serieOpcionesBUsqueda
    ''' range-checks it because the grid may have shrunk after it was stored.
    ''' </summary>
    Dim slrow As Integer
    ''' <summary>
    ''' Zero makes Corregir finish with Sumar_AjustesenLinea, and any other value makes it finish
    ''' with Sumar_AjustesHistoricos. It is only read in this file.
    ''' </summary>
    Dim dondeestoy As Integer
    ''' <summary>
    ''' Set to True by Corregir when it is called with yes True, and never reset here.
    ''' </summary>
    Dim suply As Boolean

    ''' <summary>
    ''' Recreates the 21 columns of db2 in a fixed order and then loads rows from nfile. The file
    ''' field at index i goes into column i, so the column order and the file layout must stay
    ''' matched.
    ''' </summary>
    Private Sub AbrirHistorico(ByVal nfile As String)
        ' cols starts at 0. Each Add inserts at position cols and is followed by an increment, so
        ' the columns are appended in order and cols - 1 always refers to the column just added.
        Dim cols As Int16
        db2.Columns.Clear()
        db2.Columns.Add(cols, "Codigo")
        cols += 1
        db2.Columns.Add(cols, "Descripción")
        cols += 1
        ' cols is 2 here, so the width applies to Descripción at index 1.
        db2.Columns(cols - 1).Width = 200
        db2.Columns.Add(cols, "Departamento") : cols += 1
        db2.Columns.Add(cols, "Unidad") : cols += 1
        db2.Columns.Add(cols, "Referencia") : cols += 1
        db2.Columns.Add(cols, "Tipo") : cols += 1
        db2.Columns.Add(cols, "Costo Full x UNI " & Mone.ToString) : cols += 1
        db2.Columns(cols - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db2.Columns.Add(cols, "Costo Salida x UNI " & Mone.ToString) : cols += 1
        db2.Columns(cols - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db2.Columns.Add(cols, "T. Ext. Antes") : cols += 1
        db2.Columns(cols - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db2.Columns.Add(cols, "T. Ext. Entrada") : cols += 1
        db2.Columns(cols - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db2.Columns.Add(cols, "T. Ext. Ajustada") : cols += 1
        db2.Columns(cols - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db2.Columns.Add(cols, "T. Ext. Actual") : cols += 1
        db2.Columns(cols - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db2.Columns.Add(cols, "T. Costo Antes " & Mone.ToString) : cols += 1
        db2.Columns(cols - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db2.Columns.Add(cols, "T. Costo Entrada " & Mone.ToString) : cols += 1
        db2.Columns(cols - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db2.Columns.Add(cols, "T. Costo Ajustado " & Mone.ToString) : cols += 1
        db2.Columns(cols - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db2.Columns.Add(cols, "T. Costo Actual " & Mone.ToString) : cols += 1
        db2.Columns(cols - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db2.Columns.Add(cols, "Precio 1 " & Mone.ToString) : cols += 1
        db2.Columns(cols - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db2.Columns.Add(cols, "Precio 2 " & Mone.ToString) : cols += 1
        db2.Columns(cols - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db2.Columns.Add(cols, "Precio 3 " & Mone.ToString) : cols += 1
        db2.Columns(cols - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db2.Columns.Add(cols, "Precio 4 " & Mone.ToString) : cols += 1
        db2.Columns(cols - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db2.Columns.Add(cols, "Precio 5 " & Mone.ToString) : cols += 1
        db2.Columns(cols - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Runs before the existence check, so it also runs when the file is missing and the method
        ' returns early.
        Sumar_AjustesHistoricos()

        If My.Computer.FileSystem.FileExists(nfile) = False Then Exit Sub

        Dim linea As New StringBuilder
        Try
            db2.Rows.Clear()
            ' Uses legacy file number 1. The Finally block closes it on every path that reaches
            ' the Try.
            FileOpen(1, nfile, OpenMode.Input)
            Do Until EOF(1)
                Dim arrayLine(22) As String
                linea.Length = 0
                linea.Append(LineInput(1))
                ' Only lines whose first character is "£" become rows. All other lines are
                ' skipped.
                If Microsoft.VisualBasic.Left(linea.ToString, 1) = "£" Then
                    ' Mid from position 2 drops the marker, and seven extra tabs pad short lines.
                    ' A line with 14 fields gains seven empty ones and reaches index 20. A line
                    ' with fewer than 14 fields leaves index 20 out of range, which jumps to the
                    ' Catch.
                    arrayLine = Split(Mid(linea.ToString() & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, 2), vbTab)
                    ' Empty values in fields 12 to 20, the cost totals and prices, become 0.
                    ' Fields 0 to 11 are kept as text even when empty.
                    If arrayLine(12) = "" Then arrayLine(12) = 0
                    If arrayLine(13) = "" Then arrayLine(13) = 0
                    If arrayLine(14) = "" Then arrayLine(14) = 0
                    If arrayLine(15) = "" Then arrayLine(15) = 0
                    If arrayLine(16) = "" Then arrayLine(16) = 0
                    If arrayLine(17) = "" Then arrayLine(17) = 0
                    If arrayLine(18) = "" Then arrayLine(18) = 0
                    If arrayLine(19) = "" Then arrayLine(19) = 0
                    If arrayLine(20) = "" Then arrayLine(20) = 0

                    db2.Rows.Add(arrayLine(0), arrayLine(1), arrayLine(2), arrayLine(3), arrayLine(4), arrayLine(5), arrayLine(6), arrayLine(7), arrayLine(8), arrayLine(9), arrayLine(10), arrayLine(11), arrayLine(12), arrayLine(13), arrayLine(14), arrayLine(15), arrayLine(16), arrayLine(17), arrayLine(18), arrayLine(19), arrayLine(20))
                End If
            Loop
            Sumar_AjustesHistoricos()
        Catch ex As Exception
            ' On any read or parse error, the rows already added stay in the grid, the totals are
            ' recomputed over them, and a warning is shown.
            FileClose(1)
            Sumar_AjustesHistoricos()
            MsgBox("¡No se pudo leer todo el archivo histórico!", vbExclamation, "Histórico")
            Exit Sub
        Finally
            FileClose(1)
        End Try

    End Sub
    ''' <summary>
    ''' Recolours every row of db1, writes the derived columns 19, 23 and 24, and refreshes the
    ''' summary labels. Any failed conversion (for example an empty cell in 17, 18, 20 or 22) ends
    ''' that row's pass in the empty inner Catch. The rest of the rows and the labels are still processed.
    ''' </summary>
    Friend Sub Corregir(ByVal yes As Boolean)
        ' Per-pass counters for the labels: rows whose code text ends up red, rows marked for a
        ' price change, rows with column 36 "2", and rows with column 36 "0" turned green.
        Dim ntlex As Integer
        Dim chprices As Integer
        Dim prchg As Integer
        Dim regchg As Integer
        ' Textotal sums column 17. ttexfalta sums the non-negative values of column 18, and ajust
        ' sums the absolute values of its negative ones. Each sum is rounded to 3 decimals at
        ' every step.
        Dim Textotal As Double
        Dim ttexfalta As Double
        Dim ttexsobra As Double
        ' Math.Max keeps the maximum at 0 for an empty grid, so every sl assigned below stays
        ' within range.
        Pb1.Maximum = Math.Max(0, db1.Rows.Count - 1)
        Dim total As Double
        Dim ajust As Double
        Try
            Dim sl As Integer = 0
            For sl = 0 To db1.Rows.Count - 1
                Pb1.Value = sl
                Try
                ' A nonzero column 18 paints the code and description red. The green branch below
                ' can turn them white again before they are counted.
                If CDbl(db1(18, sl).Value) <> 0 Then
                    db1(0, sl).Style.ForeColor = Color.Red
                    db1(1, sl).Style.ForeColor = Color.Red
                End If

                ' A "YES" in column 30 is moved into columns 36 and 37, then column 30 is cleared
                ' so the move happens only once. The integer 0 written to column 36 reads back as
                ' "0" in the checks that follow.
                If CStr(db1(30, sl).Value) = "YES" Then
                    db1(36, sl).Value = 0
                    db1(37, sl).Value = "YES"
                    db1(30, sl).Value = ""
                End If
                ' With column 37 "YES", a column 36 of "0" paints the row green and counts it in
                ' regchg, and a value of "2" counts it in prchg.
                If CStr(db1(37, sl).Value) = "YES" Then
                    If CStr(db1(36, sl).Value) = "0" Then
                        db1(0, sl).Style.BackColor = Color.Green
                        db1(1, sl).Style.BackColor = Color.Green
                        db1(0, sl).Style.ForeColor = Color.White
                        db1(1, sl).Style.ForeColor = Color.White

                        db1(37, sl).Style.BackColor = Color.Green
                        db1(37, sl).Style.ForeColor = Color.White
                        regchg += 1
                    End If
                    If CStr(db1(36, sl).Value) = "2" Then
                        prchg += 1
                    End If
                End If



                ' Sign colouring for columns 4, 7, 10 and 13: negative is white on blue, positive
                ' is white on red, zero is black on white. A non-numeric cell throws here and
                ' skips the rest of the row.
                If CDbl(db1(4, sl).Value) < 0 Then
                    db1(4, sl).Style.ForeColor = Color.White
                    db1(4, sl).Style.BackColor = Color.Blue
                ElseIf CDbl(db1(4, sl).Value) > 0 Then
                    db1(4, sl).Style.ForeColor = Color.White
                    db1(4, sl).Style.BackColor = Color.Red
                Else
                    db1(4, sl).Style.ForeColor = Color.Black
                    db1(4, sl).Style.BackColor = Color.White
                End If
                If CDbl(db1(7, sl).Value) < 0 Then
                    db1(7, sl).Style.ForeColor = Color.White
                    db1(7, sl).Style.BackColor = Color.Blue
                ElseIf CDbl(db1(7, sl).Value) > 0 Then
                    db1(7, sl).Style.ForeColor = Color.White
                    db1(7, sl).Style.BackColor = Color.Red
                Else
                    db1(7, sl).Style.ForeColor = Color.Black
                    db1(7, sl).Style.BackColor = Color.White
                End If

                If CDbl(db1(10, sl).Value) < 0 Then
                    db1(10, sl).Style.ForeColor = Color.White
                    db1(10, sl).Style.BackColor = Color.Blue
                ElseIf CDbl(db1(10, sl).Value) > 0 Then
                    db1(10, sl).Style.ForeColor = Color.White
                    db1(10, sl).Style.BackColor = Color.Red
                Else
                    db1(10, sl).Style.ForeColor = Color.Black
                    db1(10, sl).Style.BackColor = Color.White
                End If

                If CDbl(db1(13, sl).Value) < 0 Then
                    db1(13, sl).Style.ForeColor = Color.White
                    db1(13, sl).Style.BackColor = Color.Blue
                ElseIf CDbl(db1(13, sl).Value) > 0 Then
                    db1(13, sl).Style.ForeColor = Color.White
                    db1(13, sl).Style.BackColor = Color.Red
                Else
                    db1(13, sl).Style.ForeColor = Color.Black
                    db1(13, sl).Style.BackColor = Color.White
                End If
                If IsNumeric(db1(34, sl).Value) = False Then db1(34, sl).Value = 0
                ' Counts the row only if its code text is still red after the green branch above.
                If db1(0, sl).Style.ForeColor = Color.Red Then
                    ntlex += 1
                End If
                ' Column 36 "1" without "YES" marks a pending price change in yellow. "0" with
                ' "YES" repeats the green set above.
                If CStr(db1(36, sl).Value) = "1" And CStr(db1(37, sl).Value) <> "YES" Then
                    chprices += 1
                    db1(0, sl).Style.BackColor = Color.Yellow
                    db1(1, sl).Style.BackColor = Color.Yellow
                ElseIf CStr(db1(36, sl).Value) = "0" And CStr(db1(37, sl).Value) = "YES" Then
                    db1(0, sl).Style.BackColor = Color.Green
                    db1(1, sl).Style.BackColor = Color.Green
                End If

                ' Example: column 17 = 10 and column 18 = -2.5 give Textotal +10, ajust +2.5 and
                ' column 19 = 12.5. A column 18 of 4 instead gives ttexfalta +4 and column 19 = 6,
                ' and zero falls into the ttexfalta branch.
                Textotal = Math.Round(Textotal + CDbl(db1(17, sl).Value), 3)
                If CDbl(db1(18, sl).Value) < 0 Then
                    ajust = Math.Round(ajust + (Math.Abs(CDbl(db1(18, sl).Value))), 3)
                Else
                    ttexfalta = Math.Round(ttexfalta + CDbl(db1(18, sl).Value), 3)
                End If

                total = CDbl(db1(17, sl).Value) - CDbl(db1(18, sl).Value)
                db1(19, sl).Value = Math.Round(total, 3)
                ' Example: column 20 = 3.5 and column 18 = 4 give temp = 14, so column 24 = column
                ' 22 − 14. Both results are rounded to decTot decimals.
                Dim temp As Double = CDbl(db1(20, sl).Value) * CDbl(db1(18, sl).Value)

                Dim temtot As Double = CDbl(db1(22, sl).Value) - temp
                If IsNumeric(db1(21, sl).Value) = False Then db1(21, sl).Value = 0


                db1(23, sl).Value = Math.Round(temp, CInt(decTot))
                db1(24, sl).Value = Math.Round(temtot, CInt(decTot))


                ' Only rows that got through every conversion above reach this colouring.
                db1(2, sl).Style.BackColor = Color.LightGreen
                db1(5, sl).Style.BackColor = Color.LightGreen
                db1(8, sl).Style.BackColor = Color.LightGreen
                db1(11, sl).Style.BackColor = Color.LightGreen
                Catch exRow As Exception
                End Try
            Next
            ' Runs once after the loop, so the labels show totals over all rows that completed
            ' without an error.
            lblexttotal.Text = Textotal
            lblmarcados.Text = ntlex
            lblchnprices.Text = chprices
            lblextfalta.Text = ttexfalta
            lblexsobra.Text = ajust
            lblregchange.Text = regchg
            lblpriceschange.Text = prchg
            If yes = True Then
                suply = True
            End If
            ' Button1 is only enabled here, never disabled.
            If lblextfalta.Text <> 0 Then Button1.Enabled = True
            Pb1.Value = 0

            If dondeestoy = 0 Then Sumar_AjustesenLinea() Else Sumar_AjustesHistoricos()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Enter opens the adjustment dialog for the row stored in slrow, as a double click does.
    ''' </summary>
    Private Sub db1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles db1.KeyPress
        If e.KeyChar = Chr(13) Then
            serieOpcionesBUsqueda()
        End If
    End Sub

    Private Sub db1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles db1.CellClick
        ' Guards against an empty grid before CurrentRow is read.
        If db1.RowCount = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.DoubleClick
        serieOpcionesBUsqueda()
    End Sub

    Private Sub db1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyDown
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub
    ''' <summary>
    ''' Copies the cells of row slrow into AjustedeAjuste and passes the row index in its Tag.
    ''' ShowDialog is modal, so this method returns only after the dialog closes.
    ''' </summary>
    Friend Sub serieOpcionesBUsqueda()
        If slrow < 0 OrElse slrow >= db1.Rows.Count Then Exit Sub
        ' A blue description marks the row as already modified, so the dialog is refused.
        If db1.Item(1, slrow).Style.ForeColor = Color.Blue Then
            MsgBox("¡Este registro ya fué modificado!", vbExclamation, "Modificar")
            Exit Sub
        End If
        AjustedeAjuste.l1.Text = db1.Item(0, slrow).Value
        AjustedeAjuste.l4.Text = db1.Item(1, slrow).Value
        AjustedeAjuste.l5.Text = db1.Item(25, slrow).Value
        AjustedeAjuste.l3.Text = db1.Item(26, slrow).Value
        AjustedeAjuste.l2.Text = db1.Item(27, slrow).Value

        AjustedeAjuste.lbl1.Text = db1.Item(2, slrow).Value
        AjustedeAjuste.tx1.Text = db1.Item(3, slrow).Value
        AjustedeAjuste.lbl2.Text = db1.Item(5, slrow).Value
        AjustedeAjuste.tx2.Text = db1.Item(6, slrow).Value
        AjustedeAjuste.lbl3.Text = db1.Item(8, slrow).Value
        AjustedeAjuste.tx3.Text = db1.Item(9, slrow).Value
        AjustedeAjuste.lbl4.Text = db1.Item(11, slrow).Value
        AjustedeAjuste.tx4.Text = db1.Item(12, slrow).Value
        AjustedeAjuste.lbl5.Text = db1.Item(14, slrow).Value
        AjustedeAjuste.lbl6.Text = db1.Item(15, slrow).Value
        AjustedeAjuste.lblprofuve.Text = db1.Item(16, slrow).Value

        AjustedeAjuste.txtcosto.Text = db1.Item(20, slrow).Value

        AjustedeAjuste.txtpr1.Text = db1.Item(29, slrow).Value
        AjustedeAjuste.txtpr2.Text = db1.Item(30, slrow).Value
        AjustedeAjuste.txtpr3.Text = db1.Item(31, slrow).Value
        AjustedeAjuste.txtpr4.Text = db1.Item(32, slrow).Value
        AjustedeAjuste.txtpr5.Text = db1.Item(33, slrow).Value
        ' Val turns non-numeric text into 0 instead of throwing.
        AjustedeAjuste.lbllamoneda.Text = Val(db1.Item(35, slrow).Value)
        AjustedeAjuste.lblpricesch.Text = Val(db1.Item(36, slrow).Value)

        AjustedeAjuste.Tag = slrow
        AjustedeAjuste.ShowDialog()

    End Sub
    ''' <summary>
    ''' Splits db2 rows by the sign of column 9, T. Ext. Entrada. Positive rows add columns 9 and
    ''' 13, and zero or negative rows add columns 10 and 14, the adjusted quantity and cost. Only
    ''' the second pair is used afterwards.
    ''' </summary>
    Private Sub AutOreport1()
        Dim bajoc As Double
        Dim bajov As Double
        Dim bacosw As Double
        Dim bacosv As Double
        For estaaqui As Integer = 0 To db2.Rows.Count - 1
            If CDbl(db2.Item(9, estaaqui).Value) > 0 Then
                bacosw += CDbl(db2.Item(9, estaaqui).Value)
                bajoc += CDbl(db2.Item(13, estaaqui).Value)
            Else
                bacosv += CDbl(db2.Item(10, estaaqui).Value)
                bajov += CDbl(db2.Item(14, estaaqui).Value)
            End If
        Next
        ' Nothing is recorded when the adjusted quantities total 0, for example when every row has
        ' a positive column 9.
        If bacosv = 0 Then Exit Sub
        ' The same number names the saved file and goes into trasref, so the file and the database
        ' row share it.
        Dim numb As Integer = AumentarNumbers("m"c)
        If GuardaAutoConsumo(numb) = False Then
            MsgBox("Imposible crear el archivo del autoconsumo", 48, "Autoconsumo")
            Exit Sub
        End If
        ' The values are concatenated into the SQL text. Replacing commas with dots turns a
        ' decimal-comma value such as 12,5 into the numeric literal 12.5. trtotal and trcuantos
        ' are written as 0, and the message appears only when CrearVarios returns True.
        If CrearVarios("insert into traslado(trasref, tras_fecha, trtipo, trmotivo, trextras, trresponsable, trfirma, trorigen, trdestino, trdpto, trcant, trcosto, trtotal, trcuantos, trestado, trequipo, trvacio) values(" & numb & ", '" & main.lblfecaja.Text & "', 'AUTC', 'Ajuste por Listado', " & "'Realización fisica de Inventario ', '" & NombreEmpresa.ToString & "', '" & UserOnline & "', " & "'Todas exis.', 'Autoconsumo', 'Admin', " & Strings.Replace(bacosv, ",", ".") & ", " & Strings.Replace(bajov, ",", ".") & ", " & 0 & ", " & 0 & ", " & "'Libre', '" & YoSoy & "', 'DordaBex Soft');") Then MsgBox("¡Se ha creado un autoconsumo con el # (" & numb & ")!", vbInformation, "Autoconsumo")
    End Sub
End Class
