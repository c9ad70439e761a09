' Builds a company balance grid from the database and lets the user print it, export it, or
' correct the three cash figures. preparartodo resets the grid, then four fill methods each open a
' connection, read one table through the shared CoN, myCommand, myAdapter and myData objects,
' close the connection and append labelled rows. SumaTodo runs last because it totals whatever the
' grid then holds. Selecting an E1, E2 or E3 row enables editing: tledit_Click rereads the stored
' value into txtsaldox and keeps it in previusvalue, and tlsave_Click writes the change and
' rebuilds the grid.
Imports MySql.Data.MySqlClient
Public Class BalanceEmpresa
    ''' <summary>
    ''' Index of the grid row last selected in hacer; the edit flow reads the code and amount of
    ''' this row.
    ''' </summary>
    Dim slrow As Integer
    Private Sub SalirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        ' Dispose follows Close so the form's resources are released as soon as the user leaves.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton8_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton8.Click
        Call SalirToolStripMenuItem.PerformClick()
    End Sub
    Private Sub BalanceEmpresa_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The date is copied from a label on the main form and then used in the print and export
        ' titles.
        LFECHA.Text = main.lblfecaja.Text
        Call preparartodo()
        Me.Location = New Point(4, 8)
    End Sub
    ''' <summary>
    ''' Rebuilding both columns and rows on every call lets refresh, edit and save reuse this method
    ''' without leaving duplicate rows.
    ''' </summary>
    Sub preparartodo()
        db1.Columns.Clear()
        db1.Columns.Add(0, "Descripción")
        db1.Columns.Add(1, "Total A " & Mone.ToString)
        db1.Columns.Add(2, "Total B " & Mone.ToString)
        db1.Columns.Add(3, "Extras")
        ' Column 3 holds a short code per row (E1, B, PCDC and so on) that hacer uses to decide
        ' whether a row is editable.
        db1.Rows.Clear()
        db1.Columns(0).Width = 340
        db1.Columns(1).Width = 120
        db1.Columns(2).Width = 120
        db1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Label1.Text = "Total A " & Mone.ToString
        Label2.Text = "Total B " & Mone.ToString

        lbla.Text = 0
        lblb.Text = 0

        ' The fill order fixes the row order. SumaTodo must stay last because it only sums rows
        ' that are already in the grid.
        Call LLenarEfectivo()
        Call LLenarBancos()
        Call LLenarCuentasClientes()
        Call LLenarCuentasProveedores()
        Call SumaTodo()
    End Sub
    Sub LLenarEfectivo()
        ' If the connection cannot be opened, no rows are added and the balance is shown without
        ' them.
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Exit Sub
        End If
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select cashvalue,othervalueone,othervaluetwo from diario1;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            Dim efec As Double = 0
            Dim otras As Double = 0
            Dim treta As Double = 0
            ' Only the first row of diario1 is read, and an empty table leaves all three amounts
            ' at 0.
            If myData.Rows.Count > 0 Then
                efec = Reemplazardecimales(myData.Rows(0)("cashvalue").ToString)
                otras = Reemplazardecimales(myData.Rows(0)("othervalueone").ToString)
                treta = Reemplazardecimales(myData.Rows(0)("othervaluetwo").ToString)
            End If
            CN_Close(CoN)


            ' These three rows carry their amount in column A and a formatted 0 in column B. Their
            ' codes E1 to E3 mark them as the editable rows.
            db1.Rows.Add("Efectivo " & Mone.ToString, My_Formati(efec, decTot, 1), My_Formati(0, decTot, 1), "E1")
            db1.Rows.Add("Otras Monedas ", My_Formati(otras, decTot, 1), My_Formati(0, decTot, 1), "E2")
            db1.Rows.Add("Tarjetas y Tickets " & Mone.ToString, My_Formati(treta, decTot, 1), My_Formati(0, decTot, 1), "E3")


        Catch ex As Exception
            ' The Rows.Add calls come after the query inside Try, so a failed query leaves these
            ' rows out rather than adding zeros.
            CN_Close(CoN)
        End Try
    End Sub
    Sub LLenarBancos()
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Exit Sub
        End If
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select bid, btotal from banco;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            Dim totalBancos As Double = 0
            If myData.Rows.Count > 0 Then
                ' Every bank total is added, including zero and negative ones.
                For index As Integer = 0 To myData.Rows.Count - 1
                    totalBancos += Reemplazardecimales(myData.Rows(index)("btotal").ToString)
                Next
            End If
            CN_Close(CoN)


            ' The account count in the label is the number of rows in banco, not only the accounts
            ' with a balance.
            db1.Rows.Add("Bancos - (" & myData.Rows.Count & " Cuentas Vinculadas) " & Mone.ToString, My_Formati(totalBancos, decTot, 1), My_Formati(0, decTot, 1), "B")


        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub
    Sub LLenarCuentasClientes()
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Exit Sub
        End If
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select cdeuda,ciafavor,catotaldeuda,ctotconsigna from clientes;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            Dim TtCobrarCreditos As Double = 0
            Dim TtCobrarApartados As Double = 0
            Dim TtCobrarConsigna As Double = 0
            Dim TtPagarSaldosFavor As Double = 0


            Dim iCred As Integer
            Dim iApart As Integer
            Dim iCons As Integer
            Dim iFav As Integer
            ' Each column is tested on its own, so one client can count in several lines. For
            ' example, cdeuda 200 and ciafavor 50 add 200 to credits (iCred 1) and 50 to balances
            ' in favour (iFav 1). Values of zero or below are ignored.
            If myData.Rows.Count > 0 Then
                For index As Integer = 0 To myData.Rows.Count - 1

                    If Reemplazardecimales(myData.Rows(index)("cdeuda").ToString) > 0 Then
                        TtCobrarCreditos += Reemplazardecimales(myData.Rows(index)("cdeuda").ToString)
                        iCred += 1
                    End If
                    If Reemplazardecimales(myData.Rows(index)("catotaldeuda").ToString) > 0 Then
                        TtCobrarApartados += Reemplazardecimales(myData.Rows(index)("catotaldeuda").ToString)
                        iApart += 1
                    End If
                    If Reemplazardecimales(myData.Rows(index)("ctotconsigna").ToString) > 0 Then
                        TtCobrarConsigna += Reemplazardecimales(myData.Rows(index)("ctotconsigna").ToString)
                        iCons += 1
                    End If
                    If Reemplazardecimales(myData.Rows(index)("ciafavor").ToString) > 0 Then
                        TtPagarSaldosFavor += Reemplazardecimales(myData.Rows(index)("ciafavor").ToString)
                        iFav += 1
                    End If

                Next
            End If
            CN_Close(CoN)
            db1.Rows.Add("Cuentas por Cobrar a Clientes por Creditos de (" & iCred & " Cuentas) " & Mone.ToString, My_Formati(TtCobrarCreditos, decTot, 1), My_Formati(0, decTot, 1), "PCDC")
            db1.Rows.Add("Cuentas por Cobrar a Clientes por Apartados de (" & iApart & " Cuentas) " & Mone.ToString, My_Formati(TtCobrarApartados, decTot, 1), My_Formati(0, decTot, 1), "PCAC")
            db1.Rows.Add("Cuentas por Cobrar a Clientes por Consignación de (" & iCons & " Cuentas) " & Mone.ToString, My_Formati(TtCobrarConsigna, decTot, 1), My_Formati(0, decTot, 1), "PCCC")

            ' Balances in favour of clients go to column B, while the three receivable lines above
            ' go to column A.
            db1.Rows.Add("Cuentas por Pagar a Clientes por Saldo a Favor de (" & iFav & " Cuentas) " & Mone.ToString, My_Formati(0, decTot, 1), My_Formati(TtPagarSaldosFavor, decTot, 1), "PPSFC")

        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub
    Sub LLenarCuentasProveedores()
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Exit Sub
        End If
        myData = New DataTable
        myCommand.Connection = CoN
        ' The WHERE clause keeps a supplier if either balance is positive, which is why each
        ' column is still checked for > 0 below.
        myCommand.CommandText = "select ssaldo,ssaldoa from proveedores where ssaldo > 0 or ssaldoa > 0;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            Dim PagarCreditosProvSald As Double = 0
            Dim PagarPagosAdelantProd As Double = 0
            Dim i As Integer
            Dim f As Integer
            If myData.Rows.Count > 0 Then
                For index As Integer = 0 To myData.Rows.Count - 1
                    If Reemplazardecimales(myData.Rows(index)("ssaldo").ToString) > 0 Then
                        PagarCreditosProvSald += Reemplazardecimales(myData.Rows(index)("ssaldo").ToString)
                        i += 1
                    End If

                    If Reemplazardecimales(myData.Rows(index)("ssaldoa").ToString) > 0 Then
                        PagarPagosAdelantProd += Reemplazardecimales(myData.Rows(index)("ssaldoa").ToString)
                        f += 1
                    End If
                Next
            End If
            CN_Close(CoN)
            ' Supplier credits (ssaldo) go to column B and advance payments (ssaldoa) go to column
            ' A, the reverse side of the client lines.
            db1.Rows.Add("Cuentas por Pagar a Proveedores por Creditos de (" & i & " Cuentas) " & Mone.ToString, My_Formati(0, decTot, 1), My_Formati(PagarCreditosProvSald, decTot, 1), "PPAP")
            db1.Rows.Add("Pagos adelantados a Favor de Proveedores de (" & f & " Cuentas) " & Mone.ToString, My_Formati(PagarPagosAdelantProd, decTot, 1), My_Formati(0, decTot, 1), "SFAP")


        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub
    ''' <summary>
    ''' The amounts are read back from the formatted cell values, and a cell that IsNumeric rejects
    ''' is skipped. For example, column A values 100 and 50 give lbla 150.
    ''' </summary>
    Friend Sub SumaTodo()
        Dim totalA As Double = 0
        Dim totalB As Double = 0
        For i As Int16 = 0 To db1.Rows.Count - 1 Step 1
            If IsNumeric(db1.Item(1, i).Value) Then
                totalA += CDbl(db1.Item(1, i).Value)
            End If
            If IsNumeric(db1.Item(2, i).Value) Then
                totalB += CDbl(db1.Item(2, i).Value)
            End If
        Next
        lbla.Text = My_Formati(totalA, decTot, 1)
        lblb.Text = My_Formati(totalB, decTot, 1)
    End Sub
    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton6.Click
        ' An empty grid means the fill methods added nothing, so printing is skipped.
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        Call imprimirtodos(0, True)
    End Sub
    ''' <summary>
    ''' Only i = 0 produces a report. Any other value does nothing.
    ''' </summary>
    Sub imprimirtodos(ByVal i As Int16, iNorma As Boolean)
        Dim Ponerresumen As Boolean = False
        Dim d As New OpcionPrint
        If i = 0 Then
            ' The grid, its last row index, the title and the row of totals taken from lbla and
            ' lblb are handed to OpcionPrint. The summary flag stays False.
            d.MadeReportPrinted(iNorma, db1, db1.Rows.Count - 1, "BALANCE ADMINISTRATIVO AL " & LFECHA.Text, "", 6, 7, False,
                              {0, 1, 2}, {400, 130, 130}, {0, 400, 130}, {0, 1, 1}, {"Totales " & Mone.ToString, lbla.Text, lblb.Text}, {130, 400, 130}, 0, Ponerresumen)
            Exit Sub
        End If
    End Sub
    Private Sub ToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton5.Click
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        ' The user chooses between .xls and tab-delimited .txt output. The totals line is added as
        ' a footer with a tab between the two amounts.
        Dim a As New SaveFileDialog
        Dim b As DialogResult
        a.Title = "Exportar Balance Administrativo "
        a.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        ' Any exception from the dialog or the export is caught and no message is shown.
        Try
            b = a.ShowDialog
            If b = Windows.Forms.DialogResult.OK Then
                If ExportarReporteS(db1, "BALANCE ADMINISTRATIVO AL " & LFECHA.Text, a.FileName, vbCrLf & "Totales " & Mone.ToString & vbTab & lbla.Text & vbTab & lblb.Text) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", vbInformation, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", vbExclamation, "No Encontrado")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs on click and on key release, so both mouse and arrow-key selection update the edit
    ''' controls.
    ''' </summary>
    Private Sub hacer()
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow = db1.CurrentRow.Index

        ' Only the three cash rows can be edited. For them, the displayed amount is parsed with
        ' CDbl into txtsaldox. For other rows only the Tag is updated and tledit is disabled.
        If db1.Item(3, slrow).Value = "E1" Or db1.Item(3, slrow).Value = "E2" Or db1.Item(3, slrow).Value = "E3" Then
            txtsaldox.Text = CDbl(db1.Item(1, slrow).Value)
            txtsaldox.Tag = db1.Item(3, slrow).Value
            tledit.Enabled = True
        Else
            txtsaldox.Tag = db1.Item(3, slrow).Value
            tledit.Enabled = False
        End If

    End Sub

    Private Sub db1_Click(sender As Object, e As System.EventArgs) Handles db1.Click
        Call hacer()
    End Sub

    Private Sub db1_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        Call hacer()
    End Sub

    Private Sub tledit_Click(sender As Object, e As System.EventArgs) Handles tledit.Click
        ' An enabled save button means an edit is already in progress, so a second one is not
        ' started.
        If tlsave.Enabled = True Then
            Exit Sub
        End If
        Dim rpty As Integer = MsgBox("¿Desea Modificar los saldos finales?", vbQuestion + vbYesNo, "Modificar Saldo Efectivo")
        If rpty = vbNo Then
            Exit Sub
        End If

        ' The prompt is followed by the Seguro call, and HRespA is checked further down before the
        ' text box is unlocked.
        Call Seguro(101, "Modificar Saldo " & txtsaldox.Text & " " & txtsaldox.Tag)
        ' The grid is reloaded before reading, so the screen and the stored value match when
        ' editing starts.
        Call preparartodo()
        ' The value is taken from the database, not from the formatted grid text. It is kept in
        ' previusvalue because the E2 save needs the difference from it.
        previusvalue = GetSaldoEfectivoReal(txtsaldox.Tag)
        If lecturaFallida = True Then
            Exit Sub
        End If
        txtsaldox.Text = previusvalue

        ' If HRespA is False, the reloaded value is shown but the controls stay locked.
        If HRespA = False Then
            Exit Sub
        End If

        ' While editing, the grid is disabled so the selected code in txtsaldox.Tag cannot change
        ' before saving.
        tlsave.Enabled = True
        db1.Enabled = False
        tledit.Enabled = False
        txtsaldox.Enabled = True
        txtsaldox.Focus()
    End Sub
    ''' <summary>
    ''' previusvalue holds the amount read when editing began. lecturaFallida tells tledit_Click
    ''' that the read failed, so editing does not start.
    ''' </summary>
    Dim previusvalue As Double = 0
    Dim lecturaFallida As Boolean = False
    ''' <summary>
    ''' Any code other than E2 or E3 returns the cash value. On a failed connection or an exception
    ''' it returns Nothing, which a Double receives as 0, and sets lecturaFallida.
    ''' </summary>
    Function GetSaldoEfectivoReal(ByVal ecod As String) As Double
        lecturaFallida = False
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            lecturaFallida = True
            Return Nothing
        End If
        myData = New DataTable
        myCommand.Connection = CoN
        ' Same query as LLenarEfectivo. The Tag code picks which of the three columns is returned.
        myCommand.CommandText = "select cashvalue,othervalueone,othervaluetwo from diario1;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            Dim efec As Double = 0
            Dim otras As Double = 0
            Dim treta As Double = 0
            If myData.Rows.Count > 0 Then
                efec = Reemplazardecimales(myData.Rows(0)("cashvalue").ToString)
                otras = Reemplazardecimales(myData.Rows(0)("othervalueone").ToString)
                treta = Reemplazardecimales(myData.Rows(0)("othervaluetwo").ToString)
            End If
            CN_Close(CoN)

            If ecod = "E2" Then
                Return otras
            End If
            If ecod = "E3" Then
                Return treta
            End If

            Return efec
        Catch ex As Exception
            CN_Close(CoN)
            lecturaFallida = True
            Return Nothing
        End Try
    End Function
    Private Sub txtsaldox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtsaldox.KeyPress
        ' A typed period or comma is first passed through Cambiadecimales. Then only digits,
        ' backspace, enter and the two separators are accepted, and any other key is cancelled by
        ' setting KeyChar to Nothing.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter), ",", "."
            Case Else
                e.KeyChar = Nothing
        End Select
    End Sub

    Private Sub tlsave_Click(sender As Object, e As System.EventArgs) Handles tlsave.Click
        ' Repeated separators are not blocked while typing, so text that IsNumeric rejects is
        ' dropped here without a message.
        If Not IsNumeric(txtsaldox.Text) Then
            Exit Sub
        End If
        Dim msgstr22 As Integer = MsgBox("¿Desea Aplicar este cambio?", vbYesNo + vbQuestion, "Modificar Saldo Efectivo")
        Dim r As Boolean = False
        ' 6 is the value MsgBox returns for Yes.
        If msgstr22 = 6 Then
            If txtsaldox.Tag = "E1" Then
                ' The number is converted to text and any comma is replaced with a period, so the
                ' SQL gets a dot decimal. For example, 1234,5 becomes 1234.5. The UPDATE has no
                ' WHERE, so it sets every row of diario1, while the reads use row 0.
                If CrearVarios("UPDATE diario1 SET cashvalue=" & Replace(CDbl(txtsaldox.Text), ",", ".") & ";") = True Then r = True
            Else
                If txtsaldox.Tag = "E2" Then

                    ' For E2 the stored value is not updated directly. The difference is posted
                    ' through ADD_CashReport instead. For example, previous 500 and new 350 post
                    ' 150 as "-", and new 600 posts 100 as "+". Equal values post nothing, so r
                    ' stays False and no success message appears.
                    If previusvalue > CDbl(txtsaldox.Text) Then
                        Dim egre2 As Double = previusvalue - CDbl(txtsaldox.Text)
                        If ADD_CashReport("Otras Monedas *" & egre2 & "*" & 0 & "*" & 0 & "|", "-", egre2, "Salida manual por Ajuste en Balance", 1) = True Then r = True
                    ElseIf previusvalue < CDbl(txtsaldox.Text) Then
                        Dim egre2 As Double = CDbl(txtsaldox.Text) - previusvalue
                        If ADD_CashReport("Otras Monedas *" & egre2 & "*" & 0 & "*" & 0 & "|", "+", egre2, "Entrada manual por Ajuste en Balance", 1) = True Then r = True
                    End If

                Else
                    If txtsaldox.Tag = "E3" Then
                        If CrearVarios("UPDATE diario1 SET othervaluetwo=" & Replace(CDbl(txtsaldox.Text), ",", ".") & ";") = True Then r = True
                    End If
                End If
            End If
            If r = True Then
                MsgBox("¡Cambios efectuados Satisfactoriamente!", vbInformation, "Cambios realizados")
            End If
        End If
        ' Whether the user answered Yes or No, editing is closed and the grid is rebuilt to show
        ' the stored figures.
        tledit.Enabled = False
        tlsave.Enabled = False
        txtsaldox.Enabled = False
        db1.Enabled = True
        txtsaldox.Text = 0
        txtsaldox.Tag = ""
        Call preparartodo()
        db1.Focus()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As System.EventArgs) Handles ToolStripButton3.Click
        ' A refresh is not allowed during an edit, because preparartodo would rebuild the grid
        ' under the open edit.
        If tlsave.Enabled = True Then
            Exit Sub
        End If
        Call preparartodo()
    End Sub

    Private Sub BalanceEmpresa_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Focus moves to the grid once the form is visible, so keyboard selection through
        ' db1_KeyUp works straight away.
        db1.Focus()
    End Sub
End Class
