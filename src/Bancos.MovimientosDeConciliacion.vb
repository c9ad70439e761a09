' Handles the movements grid of a bank reconciliation: adding, editing and deleting movements,
' plus migrating yearly movement files and deleting a whole account. The grid db2 holds one
' movement per row (0 date, 1 description, 2 reference, 3 income amount, 4 expense amount, 5 sign
' "+" or "-"), and slrow1 is the row being acted on. Edits go through Paneladd: tleditc_Click
' fills it and sets isedit, btnadd_Click validates and either adds through Ad_banco_mov or writes
' back to the row, and btncanceladd_Click closes it. When the reconciliation month (lblmoving) is
' the current cash-date month, each change also adjusts banco.btotal; in any other month, Seguro
' authorization is required and only the reconciliation is saved. Every path ends by saving with
' GuardarConcilia_loc and/or reloading with BuscarConcilia, keyed by account id plus month code.
Imports MySql.Data.MySqlClient
Partial Public Class Bancos
    Inherits System.Windows.Forms.Form


    Private Sub tleditc_Click(sender As Object, e As EventArgs) Handles tleditc.Click
        If Me.db2.Rows.Count = 0 Then
            Exit Sub
        End If
        ' The prompt shows column 2, the reference, of the selected row.
        Dim resp As Short = MsgBox("¿Seguro que desea Modificar este Registro Ref. # " & db2.Item(2, slrow1).Value & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Modificar Registro Historico")
        If resp = vbNo Then Exit Sub
        Paneladd.Visible = True
        Paneladd.Top = 62
        Paneladd.Left = 4
        ' Locks the rest of the form so slrow1 keeps pointing at the row under edit until
        ' btnadd_Click or btncanceladd_Click re-enables these controls.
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
        ' isedit = 1 makes btnadd_Click update this row instead of adding a new movement.
        isedit = 1
        tbl1.RowStyles.Item(0).Height = 191
        ' Each Tag keeps the original value so btnadd_Click can reverse the old amount in the
        ' account total.
        date2.Value = db2.Item(0, slrow1).Value 'fecha
        date2.Tag = db2.Item(0, slrow1).Value
        cmbopera.Text = db2.Item(1, slrow1).Value 'operaciones
        cmbopera.Tag = db2.Item(1, slrow1).Value
        txtref.Text = db2.Item(2, slrow1).Value 'referncia
        txtref.Tag = db2.Item(2, slrow1).Value
        ' The sign Tag is stored inverted. For an income of 100, the Tag is "-" and txtmontobs.Tag
        ' is 100, so btnadd_Click emits "btotal = btotal -100" to undo it.
        If db2.Item(5, slrow1).Value = "+" Then
            cmbtipoopera.Text = "Ingreso (+)"
            cmbtipoopera.Tag = "-"
            txtmontobs.Text = db2.Item(3, slrow1).Value 'monto
            txtmontobs.Tag = db2.Item(3, slrow1).Value
        Else
            cmbtipoopera.Text = "Egreso (-)"
            cmbtipoopera.Tag = "+"
            txtmontobs.Text = db2.Item(4, slrow1).Value 'monto
            txtmontobs.Tag = db2.Item(4, slrow1).Value
        End If
        cmbopera.Focus()
    End Sub

    Private Sub tlcremove_Click(sender As Object, e As EventArgs) Handles tlcremove.Click
        If Me.db2.Rows.Count = 0 Then
            Exit Sub
        End If
        tleditc.Enabled = False
        tlcremove.Enabled = False

        If Me.db2.Rows.Count < 1 Then Exit Sub
        'fecha
        Dim tf As Date = eformatTime(main.lblfecaja.Text)
        Dim codmoving As String = Microsoft.VisualBasic.Left(Dev_Mes(tf.Month), 3).ToUpper & "-" & tf.Year
        Dim majorMes As Boolean = False
        If codmoving <> lblmoving.Text Then
            MsgBox("¡Esta Conciliación esta en un Mes distinto al Actual " & codmoving & "!", MsgBoxStyle.Exclamation, "Conciliaciones Bancarias Históricas")
            Dim resp As Short = MsgBox("¿Desea continuar con esta modificación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                                  "Modificar o Registrar en Mes Histórico")
            If resp = vbNo Then
                Exit Sub
            End If
            ' Seguro is expected to set HRespA; a false value cancels the deletion.
            Seguro(83, "Eliminar Registro Ref. # " & db2.Item(2, slrow1).Value & " en conciliación de Mes anterior " & lblmoving.Text)
            If HRespA = False Then
                Exit Sub
            End If
            MsgBox("¡Estos cambios no afectarán el valor actual del Saldo de la Cuenta, solo afectarán la Conciliación!", MsgBoxStyle.Information, "Modificación Histórica de Conciliación")
            ' majorMes skips the btotal update below, so a historical deletion changes only the
            ' saved reconciliation.
            majorMes = True
        Else
            Dim resp As Short = MsgBox("¿Seguro que desea Eliminar este Registro Ref. # " & db2.Item(2, slrow1).Value & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Registro Historico")
            If resp = vbNo Then Exit Sub
        End If
        Dim ldato(4) As String
        ldato(0) = db2.Item(0, slrow1).Value 'fecha
        ldato(1) = db2.Item(1, slrow1).Value 'operaciones
        ldato(2) = db2.Item(2, slrow1).Value 'referncia
        ldato(3) = db2.Item(5, slrow1).Value 'tipo operacion
        ' canti stays 0 if the amount cell is not numeric, so the update then adds or subtracts 0.
        Dim canti As Double
        If ldato(3) = "+" Then
            If IsNumeric(db2.Item(3, slrow1).Value) = True Then
                canti = db2.Item(3, slrow1).Value 'monto
            End If
        Else
            If IsNumeric(db2.Item(4, slrow1).Value) = True Then
                canti = db2.Item(4, slrow1).Value 'monto
            End If
        End If

        If majorMes = False Then
            ' Reverses the movement: deleting an income of 250 emits "btotal = btotal -250", and
            ' an expense emits "+". Commas are replaced by dots so the SQL number parses when the
            ' locale uses a decimal comma.
            If CrearVarios("update banco set btotal = btotal " & If(ldato(3) = "+", "-", "+") & Replace(canti, ",", ".") & " where bid ='" & Val(lblidcuenta.Text) & "';") = False Then
                MsgBox("Imposible Modificar este Registro", MsgBoxStyle.Exclamation, "Error al Modificar")
                Exit Sub
            End If
        End If

        ' Clear() is used when only one row is left rather than RemoveAt.
        If db2.Rows.Count > 1 Then
            db2.Rows.RemoveAt(slrow1)
        Else
            db2.Rows.Clear()
        End If

        ' Saves the reduced grid under account id plus month code, then reloads it from that save.
        GuardarConcilia_loc(Me.lblidcuenta.Text & Me.lblmoving.Text, CDbl(txtsaldoinicia.Text))
        BuscarConcilia(Val(Me.lblidcuenta.Text) & Me.lblmoving.Text)
    End Sub


    Private Sub txtmontobs_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmontobs.KeyPress

        ' Both separators are first mapped through Cambiadecimales, which returns a character
        ' code.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", Chr(8), Chr(13), ",", "."
            Case Else
                ' Chr(0) suppresses the key, so only digits, backspace, Enter and the two
                ' separators reach the box.
                e.KeyChar = Chr(0)
        End Select

        If e.KeyChar = vbCr Then
            btnadd.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus in entry order: date2, cmbopera, txtref, cmbtipoopera, txtmontobs and then
    ''' btnadd.
    ''' </summary>
    Private Sub cmbopera_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbopera.KeyPress
        If e.KeyChar = vbCr Then
            txtref.Focus()
        End If
    End Sub

    Private Sub txtref_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtref.KeyPress
        If e.KeyChar = vbCr Then
            cmbtipoopera.Focus()
        End If
    End Sub


    Private Sub cmbtipoopera_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbtipoopera.KeyPress
        If e.KeyChar = vbCr Then
            txtmontobs.Focus()
        End If
    End Sub

    Private Sub date2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles date2.KeyPress
        If e.KeyChar = vbCr Then
            cmbopera.Focus()
        End If
    End Sub
    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles btnadd.Click
        ' Tabs become spaces and apostrophes are removed from the description before it is checked
        ' and saved.
        cmbopera.Text = Replace(cmbopera.Text, vbTab, " ") 'BORRA CARACTERES INVALIDOS
        cmbopera.Text = Replace(cmbopera.Text, "'", "")
        ' A description needs at least 3 characters and a reference at least 1. The amount must be
        ' numeric and above zero.
        If cmbopera.Text.Length < 3 Then
            MsgBox("¡Especifique el concepto o Descripción!", MsgBoxStyle.Exclamation, "Datos incompletos")
            cmbopera.Focus()
            Exit Sub
        End If
        If txtref.Text.Length < 1 Then
            MsgBox("¡Especifique el concepto o Descripción!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtref.Focus()
            Exit Sub
        End If
        If IsNumeric(txtmontobs.Text) = False Then
            MsgBox("¡Monto en " & Mone.ToString & " incorrecto!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtmontobs.Text = ""
            txtmontobs.Focus()
            Exit Sub
        End If
        If CDbl(txtmontobs.Text) <= 0 Then
            MsgBox("¡Monto en " & Mone.ToString & " incorrecto!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtmontobs.Text = ""
            txtmontobs.Focus()
            Exit Sub
        End If
        Dim tf As Date = eformatTime(main.lblfecaja.Text)
        ' A movement dated after the cash date in main.lblfecaja is rejected.
        If eformatTime(date2.Value) > tf Then
            MsgBox("¡La fecha seleccionada es mayor a la fecha actual!", MsgBoxStyle.Exclamation, "Error al registrar movimiento")
            date2.Focus()
            Exit Sub
        End If
        Dim codmoving As String = Microsoft.VisualBasic.Left(Dev_Mes(date2.Value.Month), 3).ToUpper & "-" & date2.Value.Year

        ' The movement's own month must equal the open reconciliation month, so a record cannot
        ' land in another month's file.
        If codmoving <> lblmoving.Text Then
            MsgBox("¡El mes introducido del registro no coincide con el mes de concialiación!", MsgBoxStyle.Exclamation, "Mes del registro (" & codmoving & ") mes de conciliación (" & lblmoving.Text & ")")
            Exit Sub
        End If
        Dim codmovingact As String = Microsoft.VisualBasic.Left(Dev_Mes(tf.Month), 3).ToUpper & "-" & tf.Year
        Dim majorMes As Boolean = False
        ' The reconciliation is in a different month from the cash date, so the movement is
        ' historical: it needs confirmation plus Seguro(83) approval, and then majorMes stops
        ' btotal from changing.
        If codmovingact <> lblmoving.Text Then
            MsgBox("¡Esta Conciliación esta en un Mes distinto al Actual " & codmovingact & "!", MsgBoxStyle.Exclamation, "Conciliaciones Bancarias Históricas")
            Dim resp As Short = MsgBox("¿Desea continuar con este ingreso o modificación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                                  "Modificar o Registrar en Mes Histórico")
            If resp = vbNo Then
                Exit Sub
            End If
            Seguro(83, "Ingresar o Editar Registro en conciliación de Mes anterior " & lblmoving.Text)
            If HRespA = False Then
                Exit Sub
            End If
            MsgBox("¡Estos cambios no afectarán el valor actual del Saldo de la Cuenta, solo afectarán la Conciliación!", MsgBoxStyle.Information, "Modificación Historica de Conciliación")
            majorMes = True
        End If

        Dim tipoopera As String
        ' Any text other than "Ingreso (+)", including empty, is treated as an expense.
        If cmbtipoopera.Text = "Ingreso (+)" Then
            tipoopera = "+"
        Else
            tipoopera = "-"
        End If

        ' After a successful add, the panel stays open and add_clear resets the fields for the
        ' next movement.
        If isedit = 0 Then
            If Ad_banco_mov(Val(lblidcuenta.Text), tipoopera, CDbl(txtmontobs.Text), date2.Value, txtref.Text, cmbopera.Text, majorMes) = True Then
                lblfinal.Text = "Agregado Registro (" & txtref.Text & ") por " & txtmontobs.Text & " " & Mone.ToString
                add_clear()
            Else
                lblfinal.Text = "No se pudo Agregar el Registro"
                MsgBox("¡Imposible Agregar!", MsgBoxStyle.Exclamation, " Error en proceso")
                Exit Sub
            End If
        Else
            ' One UPDATE first reverses the old amount with the inverted Tag sign, then applies
            ' the new one. MySQL applies single-table assignments left to right. Example: an old
            ' income of 100 edited to an expense of 40 gives "btotal -100, btotal = btotal -40", a
            ' net change of -140.
            If majorMes = False Then
                If CrearVarios("update banco set btotal = btotal " & cmbtipoopera.Tag & Replace(CDbl(txtmontobs.Tag), ",", ".") & _
                               ", btotal = btotal " & tipoopera & Replace(CDbl(txtmontobs.Text), ",", ".") & " where bid ='" & Val(lblidcuenta.Text) & "';") = False Then
                    MsgBox("Imposible Modificar este registro", MsgBoxStyle.Exclamation, "Error al Modificar")
                    Exit Sub
                End If
            End If
            db2.Item(0, slrow1).Value = Me.date2.Value 'fecha
            db2.Item(1, slrow1).Value = Me.cmbopera.Text 'operaciones
            db2.Item(2, slrow1).Value = Me.txtref.Text 'referncia
            ' The amount goes to column 3 for income or column 4 for expense, with the other
            ' column zeroed, matching what tleditc_Click and tlcremove_Click read.
            If tipoopera = "+" Then
                db2.Item(3, slrow1).Value = Me.txtmontobs.Text 'monto
                db2.Item(4, slrow1).Value = 0
            Else
                db2.Item(3, slrow1).Value = 0 'monto
                db2.Item(4, slrow1).Value = Me.txtmontobs.Text
            End If
            db2.Item(5, slrow1).Value = tipoopera

            ' The grid edit is persisted first, then the panel is closed and the locked controls
            ' are re-enabled.
            GuardarConcilia_loc(Me.lblidcuenta.Text & Me.lblmoving.Text, CDbl(txtsaldoinicia.Text))

            Paneladd.Visible = False
            tbl1.RowStyles.Item(0).Height = 87
            t1.Enabled = True
            t2.Enabled = True
            t3.Enabled = True
            t4.Enabled = True
            tlcnew.Enabled = True
            tlcedit.Enabled = True
            tlpcuenta.Enabled = True
            db1.Enabled = True
            db2.Enabled = True
        End If
        ' Both the add and edit paths reload the reconciliation so totals reflect the change.
        BuscarConcilia(lblidcuenta.Text & Me.lblmoving.Text)
    End Sub
    Public Sub add_clear()
        cmbopera.Text = ""
        txtref.Text = ""
        txtmontobs.Text = ""
        cmbtipoopera.Text = ""
        date2.Focus()
    End Sub
    Private Sub btncanceladd_Click(sender As Object, e As EventArgs) Handles btncanceladd.Click
        Paneladd.Visible = False
        tbl1.RowStyles.Item(0).Height = 87
        t1.Enabled = True
        t2.Enabled = True
        t3.Enabled = True
        t4.Enabled = True
        tlcnew.Enabled = True
        tlcedit.Enabled = True
        tlpcuenta.Enabled = True
        db1.Enabled = True
        db2.Enabled = True
        add_clear()
        BuscarConcilia(lblidcuenta.Text & Me.lblmoving.Text)
    End Sub
    ''' <summary>
    ''' The Focused check updates the status only when the user types. Programmatic changes, such as
    ''' add_clear, leave lblfinal's result message in place.
    ''' </summary>
    Private Sub txtref_TextChanged(sender As Object, e As EventArgs) Handles txtref.TextChanged
        If txtref.Focused Then
            informoquehago()
        End If
    End Sub
    Public Sub informoquehago()
        ' Shows the sign text, the first 8 characters of the description and the reference.
        lblfinal.Text = "Preparando Registro ( " & cmbtipoopera.Text & " - " & Microsoft.VisualBasic.Left(cmbopera.Text, 8) & "  - Ref # " & txtref.Text & ") ..."
    End Sub

    ''' <summary>
    ''' Imports a yearly ".bid" file of movements for account lom into the reconciliation as
    ''' historical movements. The file is deleted only if every line loads.
    ''' </summary>
    Private Function BuscarHistorico_Migrar(ByVal lom As Integer, ByVal acfechas As String) As Boolean
        Dim a As Integer = Val(CDate(eformatTime(acfechas)).Year)
        Dim FileNum As Short
        ' The file name is the account id followed by the year of acfechas.
        Dim rutafile As String = RGlobaL & Empfolder & "Servicios\" & lom & a & ".bid"
        If My.Computer.FileSystem.FileExists(rutafile) = False Then
            Dim fileex As Boolean = False
            Dim centu As Integer = 1
            ' If that year's file is missing, the four previous years are tried in turn (a-1 to
            ' a-4). centu goes from 1 to 5 over four misses, then the function returns False.
            Do
                a = a - 1
                rutafile = RGlobaL & Empfolder & "Servicios\" & lom & a & ".bid"
                If My.Computer.FileSystem.FileExists(rutafile) = True Then
                    fileex = True
                    Exit Do
                Else
                    centu += 1
                End If
            Loop Until centu > 4
            If fileex = False Then
                Return False
            End If
        End If

        'lectura de fie
        Try
            Dim rlin As String
            Dim regcargados As Integer = 0
            Dim regtotales As Integer = 0
            FileNum = FileSystem.FreeFile()
            FileOpen(FileNum, rutafile, OpenMode.Input)

            ' Each non-blank line is tab-separated: date, description, reference, amount, sign. A
            ' line with fewer fields or a bad number throws and ends in the Catch.
            While Not EOF(FileNum)
                Dim dato(6) As String

                rlin = FileSystem.LineInput(FileNum)
                rlin = Trim(rlin)
                If rlin <> "" Then
                    dato = Split(rlin, vbTab) 'crea un vector
                    Dim tf As Date = CDate(dato(0))

                    ' The final True marks every imported movement as historical, the same flag
                    ' btnadd_Click passes as majorMes.
                    If Ad_banco_mov(Val(Me.lblidcuenta.Text), dato(4), Format(CDbl(dato(3)), "#,##0.00"), dato(0), dato(2), dato(1), True) = True Then
                        regcargados += 1
                    End If
                    regtotales += 1
                End If
            End While

            FileClose(FileNum)
            ' A file with no non-blank lines gives 0 = 0, so it is deleted and True is returned.
            If regcargados = regtotales Then
                My.Computer.FileSystem.DeleteFile(rutafile)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            FileClose(FileNum)
            Return False
        End Try
    End Function


    Private Sub tldelete_Click(sender As Object, e As EventArgs) Handles tldelete.Click

        If cmdsalvar.Enabled = True Then Exit Sub
        ' Val gives 0 for an empty or non-numeric id, and comparing it with Nothing matches 0, so
        ' no account is selected.
        If Val(lblidcuenta.Text) = Nothing Then Exit Sub
        Dim resp As Short = MsgBox("¿Desea Eliminar esta Cuenta " & txtnc.Text & ", " & txtbc.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Cuenta de " & txttitul.Text)
        If resp = vbNo Then Exit Sub
        ' HRespA is cleared first so an approval left from an earlier Seguro call cannot carry
        ' over.
        HRespA = False
        Seguro(72, "Eliminar Cuenta # " & txtnc.Text & ", " & txtbc.Text & " " & txttitul.Text)
        If HRespA = False Then Exit Sub
        If CrearVarios("DELETE FROM banco where bid ='" & Val(lblidcuenta.Text) & "';") = True Then
            Dim n As Date = eformatTime(main.lblfecaja.Text)
            Dim codmoving As String
            Dim pr As Short = 0

            ' Deletes the account's ".ban" reconciliation files for the cash-date month and walks
            ' back one month per pass. pr ends at 49, so 49 months are checked.
            Do
                codmoving = Microsoft.VisualBasic.Left(Dev_Mes(n.Month), 3).ToUpper & "-" & n.Year
                Dim rutafile As String = RGlobaL & Empfolder & "Servicios\" & lblidcuenta.Text & codmoving & ".ban"

                If My.Computer.FileSystem.FileExists(rutafile) = True Then
                    My.Computer.FileSystem.DeleteFile(rutafile)
                End If

                Dim nex As Date = DateAdd(DateInterval.Month, -1, n)
                n = nex.ToString
                pr += 1
            Loop Until pr > 48

            ' Resets the form to its no-account state and reloads the account list.
            BloqCta(False)
            Me.Localclear()
            ListarBancos()
            TabControl1.SelectTab(0)
            lbldatoscuenta.Text = ""
            Me.db2.Rows.Clear()
            MsgBox("¡Cuenta Eliminada Satisfactoriamente!", MsgBoxStyle.Information, "Cuenta Eliminada")
            db1.Focus()
        Else
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Information, "Error al Eliminar")
        End If
    End Sub

    ''' <summary>
    ''' Close is followed by an explicit Dispose of the form.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Dispose()
    End Sub


    Private Sub cmbopera_TextChanged(sender As Object, e As EventArgs) Handles cmbopera.TextChanged
        If Me.cmbopera.Focused Then
            informoquehago()
        End If
    End Sub


    Private Sub cmbtipoopera_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbtipoopera.SelectedIndexChanged
        If Me.cmbtipoopera.Focused Then
            informoquehago()
        End If
    End Sub


    ''' <summary>
    ''' Uses the same guards as tldelete_Click, then passes three account fields in ds to
    ''' OpcionPrint.MadeBankingData.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btnendoso.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidcuenta.Text) = Nothing Then Exit Sub
        Dim ds(2) As String
        ds(0) = txtnc.Text
        ds(1) = txttitul.Text
        ds(2) = txtbc.Text
        Dim ex As New OpcionPrint
        ex.MadeBankingData(True, 3, ds, False)
    End Sub
End Class
