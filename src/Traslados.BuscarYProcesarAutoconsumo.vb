' Drives the form's autoconsumo and transfer workflow: product lookup into two input panels,
' saving and reopening a pending autoconsumo in a local .dat file, and recording a finished one as
' an 'AUTC' row in the traslado table. EstadoToolStripMenuItem.Text acts as a busy flag. Starting
' actions quit while it reads "Ocupado", and every finishing path (save, cancel, process, failed
' reopen) sets it back to "Estado". Reset paths also share one order: unlock controls, clear the
' form, return to tab 0, reload the current month's list, then clear the product panel. The
' pending file keeps one "Ø" header line followed by one "ƒ" line per grid row.
Imports System.Text
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient


Partial Public Class Traslados
    Inherits System.Windows.Forms.Form

    ''''''''''''''''''''''''''
    '' Modulo de autoconsumo
    '''''''''''''''''''''''''
    Friend Sub Find_Ajuste(ByVal bfind As String, ByVal opcione As Boolean)
        ' Gives up quietly when no connection can be opened, so the caller sees no message and the
        ' panel is left as it was.
        Dim bnot As Boolean = Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)
        If bnot Then Exit Sub
        myData = New DataTable
        myCommand.Connection = CoN
        ' The code is passed as a parameter, not joined into the SQL. Only the first matching row
        ' is used below.
        myCommand.CommandText = "select pcode, pdescribe, pdepartamento, pden, pmedida, piva, pexiste, pcosto, pextras, pventa1, pdeposito1, pdeposito2, pdeposito3, pcostosalen, pmoneydif FROM productos where pcode = @pcode;"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@pcode", bfind)
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            myCommand.Parameters.Clear()
            bnot = myData.Rows.Count > 0
            If bnot Then
                ' opcione picks which panel gets the data. True fills the te-prefixed boxes and
                ' moves focus to txtc1. False fills the t-prefixed boxes and moves focus to
                ' txtcant, where the quantity is typed next.
                If opcione Then
                    lblcodigo.Text = myData.Rows(0).Item("pcode").ToString.ToUpper '3
                    te2.Text = myData.Rows(0).Item("pdescribe").ToString '2
                    te3.Text = Reemplazardecimales(myData.Rows(0).Item("pcosto").ToString) '4
                    te4.Text = myData.Rows(0).Item("pmedida").ToString '5
                    te5.Text = PriceInDifMoneyUP(Reemplazardecimales(myData.Rows(0).Item("pventa1").ToString), Val(myData.Rows(0).Item("pmoneydif").ToString)) '6
                    txttip1.Text = Val(myData.Rows(0).Item("pden").ToString)
                    ' When pden is 1, the stock box shows "~" instead of a number. Stock and
                    ' deposit values are rounded to three decimals, so 12.34567 is shown as
                    ' 12.346.
                    If Val(txttip1.Text) = 1 Then te6.Text = "~" Else te6.Text = Reemplazardecimales(Math.Round(CDbl(myData.Rows(0).Item("pexiste").ToString), 3)) '7
                    te7.Text = Reemplazardecimales(Math.Round(CDbl(myData.Rows(0).Item("pdeposito1").ToString), 3)) '8
                    te8.Text = Reemplazardecimales(Math.Round(CDbl(myData.Rows(0).Item("pdeposito2").ToString), 3)) '9
                    te9.Text = Reemplazardecimales(Math.Round(CDbl(myData.Rows(0).Item("pdeposito3").ToString), 3)) '10
                    txtc1.Focus()
                Else
                    lblcodigo1.Text = myData.Rows(0).Item("pcode").ToString.ToUpper '3
                    t2.Text = myData.Rows(0).Item("pdescribe").ToString '2
                    ' This panel prefers pcostosalen as the cost and falls back to pcosto only
                    ' when pcostosalen is not numeric, for example when it is empty.
                    If IsNumeric(myData.Rows(0).Item("pcostosalen").ToString) Then
                        t3.Text = Reemplazardecimales(myData.Rows(0).Item("pcostosalen").ToString)
                    Else
                        t3.Text = Reemplazardecimales(myData.Rows(0).Item("pcosto").ToString) '4
                    End If
                    t4.Text = myData.Rows(0).Item("pmedida").ToString '5
                    t5.Text = PriceInDifMoneyUP(Reemplazardecimales(myData.Rows(0).Item("pventa1").ToString), Val(myData.Rows(0).Item("pmoneydif").ToString)) '6
                    txttip.Text = Val(myData.Rows(0).Item("pden").ToString)
                    If Val(txttip.Text) = 1 Then t6.Text = "~" Else t6.Text = Reemplazardecimales(Math.Round(CDbl(myData.Rows(0).Item("pexiste").ToString), 3)) '7
                    t7.Text = Reemplazardecimales(Math.Round(CDbl(myData.Rows(0).Item("pdeposito1").ToString), 3)) '8
                    t8.Text = Reemplazardecimales(Math.Round(CDbl(myData.Rows(0).Item("pdeposito2").ToString), 3)) '9
                    t9.Text = Reemplazardecimales(Math.Round(CDbl(myData.Rows(0).Item("pdeposito3").ToString), 3)) '10
                    txtcant.Focus()
                End If
            Else
                ' If no product matches, the selected panel and its search box are cleared, so no
                ' values from an earlier product stay on screen.
                ClearAjustesTrasl(opcione)
            End If
            CN_Close(CoN)
        Catch ex As Exception
            ' On any error the parameters are cleared, the connection is closed and the panel is
            ' emptied before the error is logged. This leaves the shared command and connection
            ' ready for the next search.
            myCommand.Parameters.Clear()
            CN_Close(CoN)
            ClearAjustesTrasl(opcione)
            Errores_locales(CStr(Err.Number), ex.Message, "Buscando Producto para Autoconsumo")
        End Try
    End Sub
    ''' <summary>
    ''' Clears one panel, chosen by opcione the same way as in Find_Ajuste. The search box (te1 or
    ''' t1) and the hidden pden holder (txttip1 or txttip) are cleared too.
    ''' </summary>
    Public Sub ClearAjustesTrasl(ByVal opcione As Boolean)
        If opcione Then
            te1.Text = ""
            lblcodigo.Text = Nothing
            te2.Text = Nothing
            te3.Text = Nothing
            te4.Text = Nothing
            te5.Text = Nothing
            te6.Text = Nothing
            te7.Text = Nothing
            te8.Text = Nothing
            te9.Text = Nothing
            txttip1.Text = ""
        Else
            lblcodigo1.Text = Nothing
            t1.Text = ""
            t2.Text = Nothing
            t3.Text = Nothing
            t4.Text = Nothing
            t5.Text = Nothing
            t6.Text = Nothing
            t7.Text = Nothing
            t8.Text = Nothing
            t9.Text = Nothing
            txttip.Text = ""
        End If
    End Sub
    Private Sub te1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles te1.KeyPress
        ' Searching needs two things. The process button must be enabled, and an origin must be
        ' chosen. The origin check runs on every key, so the warning can appear before Enter is
        ' pressed.
        If Not cmdpr.Enabled Then Exit Sub
        If lblori.Text = "¡No se ha Seleccionado origen!" Or lblori.Text = Nothing Then
            MsgBox("¡Debe seleccionar el origen de los productos", MsgBoxStyle.Exclamation, "Autoconsumo")
            Exit Sub
        End If
        ' Only Enter (character 13) starts a lookup. It always fills the te-prefixed panel.
        If e.KeyChar() = Chr(13) Then Find_Ajuste(te1.Text, True)
    End Sub
    ''' <summary>
    ''' Resets the branch fields: the counter n1 goes back to 0, the nx boxes and the receipt label
    ''' are emptied, and every row is removed from db4.
    ''' </summary>
    Public Sub clearSucdatos()
        n1.Text = 0
        nx1.Text = Nothing
        nx2.Text = Nothing
        nx3.Text = Nothing
        nx4.Text = Nothing
        lblrecibo.Text = Nothing
        db4.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Reads back a file written by Guardarhere with the same otp suffix. Header fields fill the
    ''' form's boxes, and each row line is added to dbajuste. Returns True only when the number of
    ''' row lines read equals the count stored in the header. A file with no header and no rows also
    ''' returns True, since both counts stay 0.
    ''' </summary>
    Private Function Abrirhere(ByVal otp As String) As Boolean
        Try
            Dim d1 As String = "", nu1 As Integer
            FileOpen(1, RGlobaL & Empfolder & "Cuentas\MAGByOwn" & otp & ".dat", OpenMode.Input)
            Dim bsplit() As String, Znu As Integer
            Do While Not EOF(1)
                d1 = LineInput(1)
                ReDim bsplit(20)
                ' The first character tells the line type. Everything after it goes to
                ' UnEncryptStr with the same key string Guardarhere uses, and the result is split
                ' on tabs.
                If Strings.Left(d1, 1) = "ƒ" Then
                    bsplit = Split(UnEncryptStr(Mid(d1, 2), "4789"), vbTab)
                    ' Exactly twenty fields go into the grid, in column order. Field 9 goes
                    ' through Val, so that cell gets a number and not text.
                    dbajuste.Rows.Add(bsplit(0), bsplit(1), bsplit(2), bsplit(3), bsplit(4), bsplit(5), bsplit(6), bsplit(7), bsplit(8), Val(bsplit(9)), bsplit(10), bsplit(11), bsplit(12), bsplit(13), bsplit(14), bsplit(15), bsplit(16), bsplit(17), bsplit(18), bsplit(19))
                    nu1 += 1
                ElseIf Strings.Left(d1, 1) = "Ø" Then
                    bsplit = Split(UnEncryptStr(Mid(d1, 2), "4789"), vbTab)
                    txt1.Text = bsplit(0)
                    txt2.Text = bsplit(1)
                    cmbmotivo.Text = bsplit(2)
                    cmborigenA.Text = bsplit(3)
                    TextBox3.Text = bsplit(4)
                    TextBox2.Text = bsplit(5)
                    lblorigen.Text = bsplit(6)
                    ' Header field 7 is the expected row count. Guardarhere writes
                    ' dbajuste.RowCount at this position.
                    Znu = CInt(Val(bsplit(7)))
                End If
            Loop
            FileClose(1)
            If nu1 = Znu Then Return True Else Return False
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' Set to False when a save starts and to True only after the file has been written and closed.
    ''' Callers check it after Guardarhere to find out whether the save worked.
    ''' </summary>
    Private guardadoHereOk As Boolean
    Private Sub Guardarhere(ByVal otp As String)
        Dim x As Integer, y As Integer
        guardadoHereOk = False
        Try
            ' Output mode replaces any existing file for this suffix, so each save writes the
            ' whole header and all rows again.
            FileOpen(1, RGlobaL & Empfolder & "Cuentas\MAGByOwn" & otp & ".dat", OpenMode.Output)
            ' The header fields are written in the order Abrirhere reads them: txt1, txt2, motive,
            ' origin combo, TextBox3, TextBox2, origin label, then the row count.
            PrintLine(1, "Ø" & EncryptStr(txt1.Text & vbTab & txt2.Text & vbTab & cmbmotivo.Text & vbTab & cmborigenA.Text & vbTab & TextBox3.Text & vbTab & TextBox2.Text & vbTab & lblorigen.Text & vbTab & CStr(dbajuste.RowCount) & vbTab & CStr(dbajuste.RowCount), "4789"))
            For x = 0 To dbajuste.Rows.Count - 1
                Dim bex As New StringBuilder
                bex.Length = 0
                For y = 0 To dbajuste.Columns.Count - 1
                    ' Every cell is followed by a tab, including the last one. Splitting the line
                    ' later gives one extra empty field at the end.
                    bex.Append(dbajuste.Item(y, x).Value & vbTab)
                Next
                PrintLine(1, "ƒ" & EncryptStr(bex.ToString, "4789"))
            Next
            FileClose(1)
            guardadoHereOk = True
        Catch ex As Exception
            Errores_locales(CStr(Err.Number), ex.Message, "Guardando Productos para Autoconsumo")
            FileClose(1)
        Finally
            FileClose(1)
        End Try
    End Sub
#Region "buttons"
    Private Sub BuscarPr_Click(sender As Object, e As EventArgs) Handles BuscarPr.Click
        ' The shared search button works only on tabs 1 and 2. It clicks that tab's own search
        ' button, but only if that button is enabled, and does nothing on other tabs.
        If TabControl1.SelectedIndex = 1 Then
            If Button2.Enabled Then Button2.PerformClick()
        ElseIf TabControl1.SelectedIndex = 2 Then
            If btn1.Enabled Then btn1.PerformClick()
        Else
            Exit Sub
        End If
    End Sub
#End Region
    Private Sub AjusteATravesDeListadosDeProductosToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles AjusteATravesDeListadosDeProductosToolStripMenuItem.Click
        ' Like the other starting actions, this one is blocked while the form is marked busy.
        If EstadoToolStripMenuItem.Text = "Ocupado" Then Exit Sub
        Seguro(60, "")
    End Sub
    Private Sub cmdsaves_Click(sender As Object, e As EventArgs) Handles cmdsaves.Click
        If dbajuste.Rows.Count = 0 Then Exit Sub
        Dim x As Short
        ' MsgBox returns 7 for No, so answering No stops here and nothing is written.
        x = MsgBox("¿Desea Guardar este Ajuste para Finalizarlo Luego?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Guardar Autoconsumo")
        If x = 7 Then Exit Sub
        ' With an empty suffix the pending work goes to Cuentas\MAGByOwn.dat. That is the file
        ' whose existence cmdopen checks before reopening.
        Guardarhere("")
        If Not guardadoHereOk Then
            MsgBox("¡No se pudo Guardar el Autoconsumo!", MsgBoxStyle.Exclamation, "Guardar Autoconsumo")
            Exit Sub
        End If
        ' The per-machine autosave (keyed by YoSoy) is deleted only after the shared pending file
        ' has been written. recuperado is reset so the work no longer counts as recovered.
        Killguardado(YoSoy) 'Guardado general
        recuperado = 0
        MsgBox("¡Guardado como Autocumsumo Pendiente por Procesar!", MsgBoxStyle.Information, "Almacenado")
        AutoprotecC(False)
        LimpiarAutoconsumo()
        TabControl1.SelectTab(0)
        date1.Text = main.lblfecaja.Text
        cmbmoving.Text = "MES ACTUAL"
        cargarTrasLados(date1.Text, date2.Text, cmbmoving.Text, 1, False)
        suma_autoconsumo()
        EstadoToolStripMenuItem.Text = "Estado"
        toton = False
        cmdnuevo.Enabled = True
        ClearAjustesTrasl(False)
    End Sub
    Private Sub cmdcancel_Click(sender As Object, e As EventArgs) Handles cmdcancel.Click
        ' Cancelling runs the same reset as saving, but nothing is written. The per-machine
        ' autosave is deleted at the end, so the discarded work is not offered again when a new
        ' autoconsumo starts.
        Dim x As Short = MsgBox("¿Desea cancelar el proceso actual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "¡Cancelar proceso!")
        If x = 7 Then Exit Sub
        AutoprotecC(False)
        LimpiarAutoconsumo()
        TabControl1.SelectTab(0)
        date1.Text = main.lblfecaja.Text
        cmbmoving.Text = "MES ACTUAL"
        cargarTrasLados(date1.Text, date2.Text, cmbmoving.Text, 1, False)
        suma_autoconsumo()
        EstadoToolStripMenuItem.Text = "Estado"
        toton = False
        cmdnuevo.Enabled = True
        ClearAjustesTrasl(False)
        Killguardado(YoSoy) 'Guardado general
    End Sub
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles cmdnuevo.Click
        If EstadoToolStripMenuItem.Text = "Ocupado" Then Exit Sub
        HRespA = False
        ' Seguro(11) is expected to set HRespA. The new autoconsumo starts only when HRespA comes
        ' back True.
        Seguro(11, "")
        If HRespA = False Then Exit Sub
        AutoprotecC(True)
        LimpiarAutoconsumo()
        TabControl1.SelectTab(1)
        txt1.Focus()
        TextBox3.Text = UserOnline
        cmborigenA.Items.Clear()
        cmborigenA.Items.Add("Existencia Local")
        cmborigenA.Items.Add("Deposito 1")
        cmborigenA.Items.Add("Deposito 2")
        cmborigenA.Items.Add("Deposito 3")
        cmbmotivo.Items.Clear()
        cmbmotivo.Items.Add("Desincorporación")
        cmbmotivo.Items.Add("Extravio de Productos")
        cmbmotivo.Items.Add("Ajuste")
        cmbmotivo.Items.Add("Uso propio")
        cmbmotivo.Items.Add("Reposición")
        cmbmotivo.Items.Add("Garantía")
        cmbmotivo.Items.Add("Reposición")
        cmbmotivo.Items.Add("Vencido(s) Dañado(s)")
        EstadoToolStripMenuItem.Text = "Ocupado"
        ' When a per-machine autosave for YoSoy can be loaded, it is reopened in place of an empty
        ' form. recuperado is set to 1. The process and cancel buttons are unlocked only if at
        ' least one row came back.
        If abrirAutoguardado(YoSoy) Then
            ''verificar si abre algo
            recuperado = 1
            MsgBox("¡Existe un Autoconsumo Pendiente sin Procesar en este Equipo!" & vbNewLine & "¡Se abrira el Autoconsumo Pendiente!", MsgBoxStyle.Information, "Autoconsumo en Proceso")
            If dbajuste.Rows.Count > 0 Then
                AutoprotecC(False)
                grp1.Enabled = True
                cmdproceder.Enabled = True
                cmdcancel.Enabled = True
            End If
            suma_autoconsumo()
            txtcant.Clear()
            t1.Focus()
        End If
        ' The date always comes from main.lblfecaja, trimmed, whether or not a pending autoconsumo
        ' was recovered.
        TextBox2.Text = Trim(main.lblfecaja.Text)
        cmdnuevo.Enabled = False
    End Sub
    Private Sub cmdproceder_Click(sender As Object, e As EventArgs) Handles cmdproceder.Click
        If dbajuste.Rows.Count = 0 Then Exit Sub
        Dim x As Short
        x = MsgBox("¿Desea ejecutar este Autoconsumo desde (" & lblorigen.Text & ")", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Realizar Autoconsumo")
        If x = 7 Then Exit Sub
        ' The order matters. The user confirms, prepararAuto must return True, and only then is a
        ' new number taken from AumentarNumbers. That number names the Ar<number>.dat file and
        ' becomes trasref.
        If prepararAuto() = False Then Exit Sub
        Dim NumTra As Integer = AumentarNumbers("m"c)
        suma_autoconsumo()
        GuardarTodo(dbajuste, RGlobaL & Empfolder & "Cuentas\Ar" & NumTra & ".dat") 'Guardar todo el ajuste
        ' Text values go through MySqlHelper.EscapeString. Totals go through CDbl, and any comma
        ' is then replaced with a dot so the SQL gets a dot decimal. For example, 1234,5 under a
        ' comma-decimal culture becomes 1234.5. The destination is fixed to "Autoconsumo" and the
        ' state to "Libre".
        If CrearVarios("insert into traslado(trasref, tras_fecha, trtipo, trmotivo, trextras, trresponsable, trfirma, trorigen, trdestino, trdpto, trcant, trcosto, trtotal, trcuantos, trestado, trequipo, trvacio) values(" & NumTra & ", '" & MySqlHelper.EscapeString(TextBox2.Text) & "', 'AUTC', '" & MySqlHelper.EscapeString(cmbmotivo.Text) & "', '" & MySqlHelper.EscapeString(txt2.Text) & "', '" & MySqlHelper.EscapeString(txt1.Text) & "', '" & MySqlHelper.EscapeString(TextBox3.Text) & "', '" & MySqlHelper.EscapeString(cmborigenA.Text) & "', '" & "Autoconsumo" & "', '" & "Admin" & "', " & Replace(CDbl(lbltotalc.Text), ",", ".") & ", " & Replace(CDbl(lblcostost.Text), ",", ".") & ", " & 0 & ", " & 0 & ", '" & "Libre" & "', '" & MySqlHelper.EscapeString(YoSoy) & "', '" & "DordaBex Soft" & "');") = True Then
            ' Once the insert succeeds, both the shared pending file and this machine's autosave
            ' are deleted, so the processed work cannot be reopened.
            Killguardado("") 'Guardado general
            'acciones
            Killguardado(YoSoy) 'Guardado general
        Else
            MsgBox("¡No se pudo Registrar el auto consumo!")
            Exit Sub
        End If
        ' The new number is shown before printing. That lets ImprimirOrdenes run on the optional
        ' print when CheckBox1 is checked.
        lblnu1.Text = CStr(NumTra)
        MsgBox("¡Autoconsumo declarado satisfactoriamente!", MsgBoxStyle.Information, "Autoconsumo")
        If CheckBox1.CheckState = CheckState.Checked Then ImprimirOrdenes(0)
        AutoprotecC(False)
        LimpiarAutoconsumo()
        TabControl1.SelectTab(0)
        date1.Text = main.lblfecaja.Text
        suma_autoconsumo()
        date1.Text = main.lblfecaja.Text
        cmbmoving.Text = "MES ACTUAL"
        cargarTrasLados(date1.Text, date2.Text, cmbmoving.Text, 1, False)
        EstadoToolStripMenuItem.Text = "Estado"
        toton = False
        cmdnuevo.Enabled = True
        ClearAjustesTrasl(False)
    End Sub
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles cmdopen.Click
        If EstadoToolStripMenuItem.Text = "Ocupado" Then Exit Sub
        ' Reopening needs the shared pending file written by cmdsaves_Click. Without it the user
        ' is warned and the form stays as it was.
        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Cuentas\MAGByOwn.dat") = False Then
            MsgBox("¡No existe ningun autoconsumo en Proceso almacenado!", MsgBoxStyle.Exclamation, "Autoconsumo en Proceso")
            Exit Sub
        End If
        AutoprotecC(True)
        LimpiarAutoconsumo()
        TabControl1.SelectTab(1)
        txt1.Focus()
        cmborigenA.Items.Clear()
        cmborigenA.Items.Add("Existencia Local")
        cmborigenA.Items.Add("Deposito 1")
        cmborigenA.Items.Add("Deposito 2")
        cmborigenA.Items.Add("Deposito 3")
        cmbmotivo.Items.Clear()
        cmbmotivo.Items.Add("Desincorporación")
        cmbmotivo.Items.Add("Extravio de Productos")
        cmbmotivo.Items.Add("Ajuste")
        cmbmotivo.Items.Add("Uso propio")
        cmbmotivo.Items.Add("Reposición")
        EstadoToolStripMenuItem.Text = "Ocupado"
        ' On a successful load, rows unlock the process, cancel and save buttons. If the load
        ' fails, the form returns to the list tab and the busy flag is cleared.
        If abrirAutoguardado("") Then
            If dbajuste.Rows.Count > 0 Then
                AutoprotecC(False)
                grp1.Enabled = True
                cmdproceder.Enabled = True
                cmdcancel.Enabled = True
                cmdsaves.Enabled = True
            End If
            suma_autoconsumo()
            txtcant.Clear()
            t1.Focus()
            TextBox2.Text = Trim(main.lblfecaja.Text)
        Else
            AutoprotecC(False)
            LimpiarAutoconsumo()
            TabControl1.SelectTab(0)
            date1.Text = main.lblfecaja.Text
            cmbmoving.Text = "MES ACTUAL"
            cargarTrasLados(date1.Text, date2.Text, cmbmoving.Text, 1, False)
            suma_autoconsumo()
            EstadoToolStripMenuItem.Text = "Estado"
            toton = False
        End If
    End Sub
    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Reprinting works only outside an active run, which is when cmdproceder is disabled, and
        ' only when the grid has at least one row.
        If cmdproceder.Enabled Then Exit Sub
        If dbajuste.RowCount < 1 Then Exit Sub
        ImprimirOrdenes(0)
    End Sub

    Private Sub cmdnewtr_Click(sender As Object, e As EventArgs) Handles cmdnewtr.Click
        If EstadoToolStripMenuItem.Text = "Ocupado" Then Exit Sub
        HRespA = False
        ' Seguro(12) gates a new transfer through HRespA, the same way Seguro(11) gates a new
        ' autoconsumo.
        Seguro(12, "")
        If HRespA Then
            AutoprotecT(True)
            LimpiarTRaslado()
            clearSucdatos()
            TabControl1.SelectTab(2)
            TXTE1.Focus()
            txtfirma.Text = UserOnline
            txtfecha.Text = Trim(main.lblfecaja.Text)
            cmbe4.Items.Clear()
            cmbe4.Items.Add("Existencia Local")
            cmbe4.Items.Add("Deposito 1")
            cmbe4.Items.Add("Deposito 2")
            cmbe4.Items.Add("Deposito 3")
            cmbe7.Items.Clear()
            cmbe7.Items.Add("Existencia Local")
            cmbe7.Items.Add("Deposito 1")
            cmbe7.Items.Add("Deposito 2")
            cmbe7.Items.Add("Deposito 3")
            ' "Sucursales" is offered as a destination only when SucurRed is True. The origin list
            ' never includes it.
            If SucurRed Then cmbe7.Items.Add("Sucursales")
            CMBE2.Items.Clear()
            CMBE2.Items.Add("Traslado entre depositos")
            CMBE2.Items.Add("Traslado a Sucursal")
            CMBE2.Items.Add("Envio de productos")
            EstadoToolStripMenuItem.Text = "Ocupado"
            cmdnewtr.Enabled = False
            dbtrl.ForeColor = Color.Black
        End If
    End Sub

End Class
