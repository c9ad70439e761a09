' Manages a bank account editor and a monthly bank reconciliation view on the same form. For
' accounts, tledit sets ToCrear to 2 and unlocks the fields. cmdsalvar then validates the input
' and, depending on ToCrear, inserts or updates a banco row through CrearVarios; cmdcancel
' restores the same locked state without saving. For reconciliation, LeerConcilia moves a month
' cursor kept in lblmoving.Tag and builds a key from the account id and the month label.
' BuscarConcilia uses that key to load a ".ban" text file into db2, and Sumasaldos recomputes the
' totals and running balances. tlcedit, tlcsave and tlccancel edit the initial balance, and
' GuardarConcilia_loc persists it by rewriting the whole file under file number 1.
Imports MySql.Data.MySqlClient

Partial Public Class Bancos
    Inherits Form

    ''' <summary>
    ''' Abandons an account edit: re-enables what tledit locked and closes the fields through
    ''' BloqCta. It reselects the loaded account, or falls back to the first tab when no id is set.
    ''' Resetting ToCrear to 0 means a later save neither inserts nor updates.
    ''' </summary>
    Private Sub cmdcancel_Click(sender As Object, e As EventArgs) Handles cmdcancel.Click
        db1.Enabled = True
        tbl1.Enabled = True
        tlnuevo.Enabled = True
        tledit.Enabled = True
        tldelete.Enabled = True
        cmdsalvar.Enabled = False
        cmdcancel.Enabled = False
        BloqCta(False)
        If Val(lblidcuenta.Text) = 0 Then
            TabControl1.SelectTab(0)
        Else
            FindBank(Val(lblidcuenta.Text))
        End If
        ToCrear = 0
    End Sub

    Private Sub cmdsalvar_Click(sender As Object, e As EventArgs) Handles cmdsalvar.Click
        ' Checks run in order and stop at the first failure, focusing the field to correct. The
        ' account number needs at least eight characters, and the available total must be numeric.
        If txtnc.Text.Length < 8 Then
            MsgBox("¡Debe especificar un número de cuenta valido!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtnc.Focus()
        ElseIf txtbc.Text = vbNullString Then
            MsgBox("¡Debe especificar el Nombre del Banco!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtbc.Focus()
        ElseIf txttipo.Text = vbNullString Then
            MsgBox("¡Debe especificar el Tipo de Cuenta!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txttipo.Focus()
        ElseIf txttitul.Text = vbNullString Then
            MsgBox("¡Debe especificar el Nombre del Titular!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txttitul.Focus()
        ElseIf Not IsNumeric(txtdisponible.Text) Then
            MsgBox("¡Debe especificar el Total Disponible de la cuenta!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtdisponible.Focus()
        Else


            ' ToCrear 1 inserts and 2 updates the row whose bid matches lblidcuenta; any other
            ' value skips the database and only restores the form. Text values are escaped with
            ' MySqlHelper.EscapeString, and all but the type are upper-cased.
            If ToCrear = 1 Then
                'Variables a SQL
                If CrearVarios("INSERT INTO banco(bcuenta, bbanco, btitular, btipo, btotal, bcredito, bdebito, botros, blineas) VALUES('" & MySqlHelper.EscapeString(txtnc.Text.ToUpper) & "', '" & MySqlHelper.EscapeString(txtbc.Text.ToUpper) & "', '" & MySqlHelper.EscapeString(txttitul.Text.ToUpper) & "','" & MySqlHelper.EscapeString(txttipo.Text) & "'," & Replace(CDbl(txtdisponible.Text), ",", ".") & ",0,0,'" & MySqlHelper.EscapeString(Replace(txtobserva.Text, "'", "") & "") & "', " & Val(nu1.Value) & ");") Then
                    MsgBox("¡Cuenta creada Satisfactoriamente!", MsgBoxStyle.Information, "Mis Cuentas")
                Else
                    MsgBox("Imposible Crear Nueva Cuenta", MsgBoxStyle.Exclamation, "Error al Crear")
                    ' A failed insert exits while still in edit mode, so the user can correct the
                    ' data and save again.
                    Exit Sub
                End If
                'Modificar de la cuenta
            ElseIf ToCrear = 2 Then
                If CrearVarios("update banco set bcuenta ='" & MySqlHelper.EscapeString(txtnc.Text.ToUpper) & "', bbanco = '" & MySqlHelper.EscapeString(txtbc.Text.ToUpper) & "', btitular ='" & MySqlHelper.EscapeString(txttitul.Text.ToUpper) & "', btipo ='" & MySqlHelper.EscapeString(txttipo.Text) & "', botros ='" & MySqlHelper.EscapeString(txtobserva.Text) & "', blineas =" & Val(nu1.Value) & ", btotal = " & Replace(CDbl(txtdisponible.Text), ",", ".") & " where bid ='" & Val(lblidcuenta.Text) & "';") Then
                    MsgBox("¡Cuenta Modificada Satisfactoriamente!", MsgBoxStyle.Information, "Mis Cuentas")
                Else
                    MsgBox("Imposible Modificar esta Cuenta", MsgBoxStyle.Exclamation, "Error al Modificar")
                    Exit Sub
                End If
            End If
            ' Reached only after a successful save or when ToCrear matched neither case. It
            ' restores the same state as cmdcancel but also calls ListarBancos before reselecting
            ' the account.
            db1.Enabled = True
            tbl1.Enabled = True
            tlnuevo.Enabled = True
            tledit.Enabled = True
            tldelete.Enabled = True
            cmdsalvar.Enabled = False
            cmdcancel.Enabled = False
            BloqCta(False)
            ListarBancos()
            If Val(lblidcuenta.Text) = 0 Then
                TabControl1.SelectTab(0)
            Else
                FindBank(Val(lblidcuenta.Text))
            End If
            ToCrear = 0
        End If
    End Sub

    ''' <summary>
    ''' Ignored while a save is already pending or when no account is loaded. txttipo is cleared
    ''' before its two types are added, so repeated edits never duplicate the entries.
    ''' </summary>
    Private Sub tledit_Click(sender As Object, e As EventArgs) Handles tledit.Click
        If cmdsalvar.Enabled Then Exit Sub
        If Val(lblidcuenta.Text) = 0 Then Exit Sub
        db1.Enabled = False
        tbl1.Enabled = False
        tlnuevo.Enabled = False
        tledit.Enabled = False
        tldelete.Enabled = False
        cmdsalvar.Enabled = True
        cmdcancel.Enabled = True
        BloqCta(True)
        txttipo.Items.Clear()
        txttipo.Items.Add(UCase("Corriente"))
        txttipo.Items.Add(UCase("Ahorro"))
        ToCrear = 2
        txtnc.Focus()
    End Sub

    ''' <summary>
    ''' Every account entry field shares the one flag: True opens them for editing, False locks
    ''' them.
    ''' </summary>
    Sub BloqCta(falsep As Boolean)
        txtnc.Enabled = falsep
        txtbc.Enabled = falsep
        txttipo.Enabled = falsep
        txttitul.Enabled = falsep
        txtobserva.Enabled = falsep
        txtdisponible.Enabled = falsep
        nu1.Enabled = falsep
    End Sub

    ''' <summary>
    ''' Requires a loaded account. It shows Paneladd at a fixed position and disables navigation,
    ''' the other commands, db1 and db2. It then resets isedit to 0 and seeds date2 from
    ''' main.lblfecaja.
    ''' </summary>
    Private Sub tlcnew_Click(sender As Object, e As EventArgs) Handles tlcnew.Click
        If Val(lblidcuenta.Text) = 0 Then Exit Sub
        Paneladd.Visible = True
        Paneladd.Top = 62
        Paneladd.Left = 4
        t1.Enabled = False
        t2.Enabled = False
        t3.Enabled = False
        t4.Enabled = False
        tlcnew.Enabled = False
        tleditc.Enabled = False
        tlcremove.Enabled = False
        tlcedit.Enabled = False
        tlpcuenta.Enabled = False
        db1.Enabled = False
        db2.Enabled = False
        listarTRans()
        isedit = 0
        date2.Value = main.lblfecaja.Text
        tbl1.RowStyles(0).Height = 186.0!
        date2.Focus()
    End Sub

    ''' <summary>
    ''' Both lists are cleared before filling, so reopening the panel never duplicates entries; the
    ''' direction defaults to income.
    ''' </summary>
    Private Sub listarTRans()
        cmbopera.Items.Clear()
        cmbopera.Items.Add("Cheque cobrado")
        cmbopera.Items.Add("Cheque pagado")
        cmbopera.Items.Add("Deposito")
        cmbopera.Items.Add("Impuesto ITB")
        cmbopera.Items.Add("Retiro")
        cmbopera.Items.Add("Transferencia")
        cmbopera.Items.Add("Pago con Débito")
        cmbopera.Items.Add("Pago de Servicio")
        cmbtipoopera.Items.Clear()
        cmbtipoopera.Items.Add("Ingreso (+)")
        cmbtipoopera.Items.Add("Egreso (-)")
        cmbtipoopera.Text = "Ingreso (+)"
    End Sub

    ''' <summary>
    ''' lug 0 steps one month back, 1 one month forward, 2 jumps twelve months before the cash date,
    ''' and 3 jumps to the cash-date month. An empty Tag starts from the cash date. The function
    ''' returns BuscarConcilia's result, or the default False when no account is loaded or a step is
    ''' refused.
    ''' </summary>
    Friend Function LeerConcilia(lug As Integer) As Boolean
        If Val(lblidcuenta.Text) = 0 Then Exit Function
        Dim ndate As Date = eformatTime(main.lblfecaja.Text)
        Dim mdate As Date
        If CStr(lblmoving.Tag) = vbNullString Then
            mdate = eformatTime(main.lblfecaja.Text)
        Else
            mdate = lblmoving.Tag
        End If
        If lug = 0 Then
            Dim newdate As Date = DateAdd(DateInterval.Month, -24, ndate)
            ndate = newdate.ToString
            ' Stepping back stops at the month 24 months before the cash date. With a cash date of
            ' March 2024 and the cursor at March 2022, the function exits and the cursor stays
            ' put.
            If mdate.Month = ndate.Month And ndate.Year = mdate.Year Then Exit Function
            newdate = DateAdd(DateInterval.Month, -1, mdate)
            mdate = newdate.ToString
            lblmoving.Text = Strings.Left(Dev_Mes(mdate.Month), 3).ToUpper & "-" & mdate.Year
        ElseIf lug = 1 Then
            ' Stepping forward stops at the cash-date month, so the cursor never passes it.
            If mdate.Month = ndate.Month And ndate.Year = mdate.Year Then Exit Function
            Dim newdate As Date = DateAdd(DateInterval.Month, 1, mdate)
            mdate = newdate.ToString
            lblmoving.Text = Strings.Left(Dev_Mes(mdate.Month), 3).ToUpper & "-" & mdate.Year
        ElseIf lug = 2 Then
            Dim newdate As Date = DateAdd(DateInterval.Month, -12, ndate)
            mdate = newdate.ToString
            lblmoving.Text = Strings.Left(Dev_Mes(mdate.Month), 3).ToUpper & "-" & mdate.Year
        ElseIf lug = 3 Then
            mdate = main.lblfecaja.Text
            lblmoving.Text = Strings.Left(Dev_Mes(mdate.Month), 3).ToUpper & "-" & mdate.Year
        End If

        ' The new month is stored in Tag for the next step. The key is the account id text
        ' followed by the label, so each account and month pair maps to its own file.
        lblmoving.Tag = mdate
        lblopcione.Text = "Conciliación Bancaria - " & lblmoving.Text
        If BuscarConcilia(lblidcuenta.Text & lblmoving.Text) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Non-numeric input keeps edit mode open. After any save attempt, successful or not, the form
    ''' returns to browsing and reloads from the file, so the grid shows what is on disk.
    ''' </summary>
    Private Sub tlcsave_Click(sender As Object, e As EventArgs) Handles tlcsave.Click
        If Not IsNumeric(txtsaldoinicia.Text) Then
            MsgBox("¡Debe especificar el Saldo Inicial del mes a la Cuenta a Conciliar!", MsgBoxStyle.Exclamation, "Datos incompletos")
        Else
            If GuardarConcilia_loc(lblidcuenta.Text & lblmoving.Text, CDbl(txtsaldoinicia.Text)) Then
                MsgBox("¡Saldo Inicial Modificado Satisfactoriamente!", MsgBoxStyle.Information, "Edición de Saldo Inicial " & Mone.ToString)
            End If
            txtsaldoinicia.Enabled = False
            t1.Enabled = True
            t2.Enabled = True
            t3.Enabled = True
            t4.Enabled = True
            tlcnew.Enabled = True
            tlcedit.Enabled = True
            tlcsave.Enabled = False
            tlccancel.Enabled = False

            tlpcuenta.Enabled = True
            db1.Enabled = True
            db2.Enabled = True
            BuscarConcilia(lblidcuenta.Text & lblmoving.Text)
        End If
    End Sub

    ''' <summary>
    ''' Output mode truncates and rewrites the whole file. It writes a "*" header holding the
    ''' balance and key between "^" marks, then one "{" line per db2 row: date, description,
    ''' reference, amount, oper and a trailing 0, separated by tabs. Any exception is reported and
    ''' returns False.
    ''' </summary>
    Private Function GuardarConcilia_loc(datefind As String, InitialSaldo As Double) As Boolean
        Dim dfile As String = RGlobaL & Empfolder & "Servicios\" & datefind & ".ban"
        If dfile = "" Then Return False
        Try
            'abrimos para escribir sobrescribir
            FileOpen(1, dfile, OpenMode.Output, OpenAccess.Default)
            'escribimos
            PrintLine(1, "*" & CStr(InitialSaldo) & "^" & datefind & "^")
            Dim icount As Integer = db2.Rows.Count - 1
            Dim diC As Double
            Dim saldo As Double

            For a As Integer = 0 To icount
                If IsNumeric(db2.Item(3, a).Value) Then diC = CDbl(db2.Item(3, a).Value)
                If IsNumeric(db2.Item(4, a).Value) Then saldo = CDbl(db2.Item(4, a).Value)
                ' Income and expense are summed into one amount, and BuscarConcilia uses the oper
                ' field to put it back on the right side. A row with expense 250.00 and oper "-"
                ' is written as 250 and reloads as expense 250.00.
                Dim adss As Double = diC + saldo
                PrintLine(1, ("{" & db2.Item(0, a).Value & vbTab) & db2.Item(1, a).Value & vbTab & db2.Item(2, a).Value & vbTab & adss & vbTab & db2.Item(5, a).Value & vbTab & 0)
            Next

            FileClose(1)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Errores_locales(Err.Number, ex.Message, "Guardando Conciliación bancaria")
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds db2's seven columns and resets the balance and totals to zero before reading. It
    ''' returns False when the file is absent or reading fails, and True after a full read.
    ''' </summary>
    Private Function BuscarConcilia(datefind As String) As Boolean
        db2.Columns.Clear()
        db2.Rows.Clear()
        db2.Columns.Add(0, "Fecha")
        db2.Columns.Add(1, "Descripción")
        db2.Columns.Add(2, "Referencia")
        db2.Columns.Add(3, "Ingresos (+) " & Mone.ToString)
        db2.Columns.Add(4, "Egresos (-) " & Mone.ToString)
        db2.Columns.Add(5, "Oper")
        db2.Columns.Add(6, "Saldo " & Mone.ToString)
        txtsaldoinicia.Text = 0
        Sumasaldos()

        ' The date column shows month first when EF_fechas is True for the fixed sample date,
        ' otherwise day first.
        If EF_fechas("28/01/2013") Then
            db2.Columns(0).DefaultCellStyle.Format = "MM/dd/yyyy"
        Else
            db2.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        End If
        db2.Columns(1).Width = 150
        db2.Columns(5).Width = 40
        db2.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db2.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db2.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Dim dfile As String = RGlobaL & Empfolder & "Servicios\" & datefind & ".ban"
        ' A missing file leaves the empty grid and zero totals already in place.
        If Not My.Computer.FileSystem.FileExists(dfile) Then Return False

        Try
            'abrimos para entrada de datos
            FileOpen(1, dfile, OpenMode.Input, OpenAccess.Default)
            Dim str As String
            Dim fields() As String
            Dim camp() As String

            Dim diC As Double
            Dim saldo As Double

            Do While Not EOF(1)
                'leemos y partimos la línea en campos
                str = Trim(LineInput(1))
                ' A "*" line carries the initial balance in its first "^" field; a non-numeric
                ' value shows as 0.
                If Strings.Left(str, 1) = "*" Then
                    fields = New String(2) {}
                    fields = Split(Mid(str, 2), "^")
                    If IsNumeric(fields(0)) Then
                        txtsaldoinicia.Text = Format(CDbl(fields(0)), "#,##0.00")
                    Else
                        txtsaldoinicia.Text = 0
                    End If
                ElseIf Strings.Left(str, 1) = "{" Then
                    camp = New String(7) {}
                    camp = Split(Mid(str, 2), vbTab)
                    ' Only movements whose date field is longer than eight characters are added:
                    ' "1/1/2024" (8 characters) is skipped, while "01/01/2024" is kept.
                    If camp(0).Length > 8 Then

                        ' Oper "+" places the amount in the income column; any other oper places
                        ' it in the expense column. The unused side stays 0, and the balance
                        ' column is filled in later by Sumasaldos.
                        If camp(4) = "+" Then
                            diC = 0
                            saldo = 0
                            If IsNumeric(camp(3)) Then diC = CDbl(camp(3))
                        Else
                            diC = 0
                            saldo = 0
                            If IsNumeric(camp(3)) Then saldo = CDbl(camp(3))
                        End If

                        db2.Rows.Add(camp(0), camp(1), camp(2), Format(diC, "#,##0.00"), Format(saldo, "#,##0.00"), camp(4), 0)
                    End If
                End If
            Loop
            FileClose(1)
            ' Rows are sorted by the first column before Sumasaldos runs, so running balances
            ' follow the sorted order.
            If db2.Rows.Count > 0 Then db2.Sort(db2.Columns.Item(0), System.ComponentModel.ListSortDirection.Ascending)
            Sumasaldos()
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' totAdd(0) sums income, totAdd(1) sums expenses, and totAdd(2) starts at the initial balance,
    ''' adding income and subtracting expense row by row into column 6. With a balance of 1,000.00,
    ''' an income of 200 and then an expense of 50, the rows show 1,200.00 and 1,150.00, and the
    ''' totals are 200.00, 50.00 and 1,150.00.
    ''' </summary>
    Private Sub Sumasaldos()
        Dim totAdd(3) As Double
        totAdd(2) = CDbl(txtsaldoinicia.Text)
        Dim diC As Double
        Dim saldo As Double
        For a As Integer = 0 To db2.RowCount - 1
            If IsNumeric(db2.Item(3, a).Value) Then diC = CDbl(db2.Item(3, a).Value)
            If IsNumeric(db2.Item(4, a).Value) Then saldo = CDbl(db2.Item(4, a).Value)
            totAdd(0) += diC
            totAdd(1) += saldo
            If diC > 0 Then totAdd(2) += diC
            If saldo > 0 Then totAdd(2) -= saldo
            db2.Item(6, a).Value = Format(totAdd(2), "#,##0.00")
        Next
        lbla1.Text = "T. Ingresos " & Mone.ToString
        lbla2.Text = "T. Egresos " & Mone.ToString
        lbla3.Text = "T. Saldo " & Mone.ToString
        lblp1.Text = Format(totAdd(0), "#,##0.00")
        lblp2.Text = Format(totAdd(1), "#,##0.00")
        lblp3.Text = Format(totAdd(2), "#,##0.00")
    End Sub

    ''' <summary>
    ''' Discards the edit by reloading from the file, which overwrites whatever balance was typed.
    ''' </summary>
    Private Sub tlccancel_Click(sender As Object, e As EventArgs) Handles tlccancel.Click
        txtsaldoinicia.Enabled = False
        t1.Enabled = True
        t2.Enabled = True
        t3.Enabled = True
        t4.Enabled = True
        tlcnew.Enabled = True
        tlcedit.Enabled = True
        tlcsave.Enabled = False
        tlccancel.Enabled = False

        tlpcuenta.Enabled = True
        db1.Enabled = True
        db2.Enabled = True
        BuscarConcilia(lblidcuenta.Text & lblmoving.Text)
    End Sub

    ''' <summary>
    ''' Period and comma are first passed through Cambiadecimales. Digits, Backspace, Enter, comma
    ''' and period are accepted, and any other key reaches Case Else, which clears KeyChar. Enter
    ''' moves focus to ToolStrip1.
    ''' </summary>
    Private Sub txtsaldoinica_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtsaldoinicia.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Back)
            Case ChrW(Keys.Enter), ","
            Case "."
            Case Else
                ' No es un carácter numérico
                e.KeyChar = ""
        End Select
        If e.KeyChar = vbCr Then ToolStrip1.Focus()
    End Sub

    ''' <summary>
    ''' Opens only the initial balance for editing and locks navigation, the grids and the other
    ''' commands until tlcsave or tlccancel runs.
    ''' </summary>
    Private Sub tlcedit_Click(sender As Object, e As EventArgs) Handles tlcedit.Click
        If Val(lblidcuenta.Text) = 0 Then Exit Sub
        txtsaldoinicia.Enabled = True
        t1.Enabled = False
        t2.Enabled = False
        t3.Enabled = False
        t4.Enabled = False
        tleditc.Enabled = False
        tlcremove.Enabled = False
        tlcnew.Enabled = False
        tlcedit.Enabled = False
        tlcsave.Enabled = True
        tlccancel.Enabled = True

        tlpcuenta.Enabled = False
        db1.Enabled = False
        db2.Enabled = False
        txtsaldoinicia.Focus()
    End Sub

    ''' <summary>
    ''' t2 steps back a month, t3 steps forward, t4 jumps to the cash-date month, and t1 jumps to
    ''' twelve months before it. All four go through LeerConcilia.
    ''' </summary>
    Private Sub t2_Click(sender As Object, e As EventArgs) Handles t2.Click
        LeerConcilia(0)
    End Sub

    Private Sub t3_Click(sender As Object, e As EventArgs) Handles t3.Click
        LeerConcilia(1)
    End Sub

    Private Sub t4_Click(sender As Object, e As EventArgs) Handles t4.Click
        LeerConcilia(3)
    End Sub

    Private Sub t1_Click(sender As Object, e As EventArgs) Handles t1.Click
        LeerConcilia(2)
    End Sub

End Class
