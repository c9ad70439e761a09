' Manages a supplier form: it exports the supplier list, saves new or edited suppliers, opens
' advance, refund and payment operations, and filters, prints and exports the payable and
' historical grids. While the save button cmdsaLVAR is enabled the form is in edit mode, and most
' actions return at once so that unsaved input is not replaced. Pcrea chooses the save path, with
' 0 for insert and 1 for update, and lblid holds the id of the loaded supplier. Money operations
' all go through PreparaCtrlPagoCobro, which receives an operation code, the amounts and the
' supplier id. A payment uses the row range selinicio..selfin and the count selmax over dbfact.
Imports MySql.Data.MySqlClient
Partial Public Class proveedor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a plain text report to nfile: company name and RIF, a title, a tab-separated header
    ''' line and one tab-separated line per db1 row. File number 1 is fixed, so no other file opened
    ''' as number 1 may be in use while this runs.
    ''' </summary>
    Private Sub ExportarReporte(ByVal nfile As String)
        Try
            Dim sb As New Text.StringBuilder
            Dim i, j As Integer

            ' Abrimos un archivo para escritura
            FileOpen(1, nfile, OpenMode.Output)

            ' Escribimos en el archivo
            PrintLine(1, NombreEmpresa.ToString)
            PrintLine(1, RifEmpresa.ToString)
            ' PrintLine adds its own line terminator after vbCrLf, so each of these calls leaves
            ' an empty line.
            PrintLine(1, vbCrLf)
            PrintLine(1, "Listado de Proveedores")
            PrintLine(1, vbCrLf)

            ' Las cabeceras
            sb.Length = 0
            ' The bound Count - 2 leaves out the grid's last column in both header and rows; with
            ' 5 columns, indexes 0 to 3 are written.
            For i = 0 To db1.Columns.Count - 2
                sb.Append(db1.Columns.Item(i).HeaderText + vbTab)
            Next
            PrintLine(1, sb.ToString)

            ' Imprimimos las filas
            i = 0
            ' sb is emptied for each row, so every output line holds one grid row and ends with a
            ' trailing tab.
            For j = 0 To db1.Rows.Count - 1
                sb.Length = 0
                For i = 0 To db1.Columns.Count - 2
                    ' Concatenating with & turns a cell whose Value is Nothing into an empty
                    ' field, so the columns stay aligned.
                    sb.Append(db1.Item(i, j).Value & vbTab)
                Next
                PrintLine(1, sb.ToString())
            Next
            FileClose(1)
            MsgBox("¡Exportado satisfactoriamente!", vbInformation, "Exportar")
        Catch ex As Exception
            ' Export errors are logged through Errores_locales with the VB error number and the
            ' exception text, and the user is told the file was not exported.
            Errores_locales(Err.Number, ex.Message, "Exportar Listado de Proveedores")
            MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "Exportar")
        Finally
            ' Runs on both the success and failure paths, so file number 1 is released even when a
            ' write throws.
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar buttons here only fire their menu items through PerformClick, so the real logic
    ''' and its guards live in the menu handlers.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ProveedorActualToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        NuevoProveedorToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        EditarDatosToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ' Reloading is refused during edit mode; otherwise FindProvee re-reads the current
        ' supplier by lblid and overwrites the fields.
        If cmdsaLVAR.Enabled = True Then Exit Sub
        FindProvee(lblid.Text, 0)
    End Sub

    ''' <summary>
    ''' Cancelling relocks the fields, goes back to insert mode (Pcrea = 0) and leaves edit mode by
    ''' disabling save and cancel.
    ''' </summary>
    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        BloqCtrl(True)
        Pcrea = 0
        cmdsaLVAR.Enabled = False
        cmdcancel.Enabled = False
    End Sub

    ''' <summary>
    ''' Validates the input, then inserts or updates according to Pcrea and, when SucurRed is set,
    ''' replicates the statement through EntornoSucursalPrepara. On a validation or database failure
    ''' it exits before the reset block, so the form stays in edit mode with the fields unlocked.
    ''' </summary>
    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsaLVAR.Click
        BloqCtrl(False)
        If txtdescribe.Text = Nothing Then
            MsgBox("¡Debe existir un nombre de Proveedor!", MsgBoxStyle.Exclamation, "Proveedores")
            Exit Sub
        End If
        If txtrif.Text = Nothing Then
            MsgBox("¡Debe existir un nombre de Proveedor!", MsgBoxStyle.Exclamation, "Proveedores")
            Exit Sub
        End If
        ' The account number is optional, but when given it must have at least 20 characters: 18
        ' is rejected, while 20 or more pass.
        If txtncuenta.Text <> Nothing And txtncuenta.Text.Length < 20 Then
            MsgBox("¡Debe colocar veinte (20) digitos en el numero de cuenta de proveedor!", MsgBoxStyle.Exclamation, "Proveedores")
            Exit Sub
        End If
        ' Name and address have apostrophes replaced by an acute accent, and the replaced text is
        ' written back to the fields, on top of the EscapeString calls below.
        txtdescribe.Text = Replace(txtdescribe.Text, "'", "´")
        txtdir.Text = Replace(txtdir.Text, "'", "´")
        Dim saveSQL, save_sucu, nuevoid As String
        If Pcrea = 0 Then
            ' The RIF is uppercased, trimmed and stripped of hyphens, so " j-1234-5 " is stored as
            ' "J12345". ssaldo comes from lbldeuda through CDbl, and its comma is turned into a
            ' dot so that a comma-decimal culture still yields SQL numbers ("1234,5" becomes
            ' 1234.5). ssaldoa starts at 0, and txtotros, txtimport and txtbancod fill scorreo1,
            ' otros and svarios.
            If CrearVarios("INSERT INTO proveedores(snombre, srif, sobserva, stelefono, sdireccion, scorreo, " & _
                           " svendedor, scorreo1, spaginaweb, scuenta1, sbanco1, otros, svarios, ssaldo , ssaldoa) " & _
                           "VALUES('" & MySqlHelper.EscapeString(txtdescribe.Text.ToUpper) & "', " & _
                           "'" & MySqlHelper.EscapeString(Replace(Trim(txtrif.Text.ToUpper), "-", "")) & "', " & _
                           "'" & MySqlHelper.EscapeString(txtobserva.Text) & "', " & _
                           "'" & MySqlHelper.EscapeString(txttel.Text) & "', " & _
                           "'" & MySqlHelper.EscapeString(txtdir.Text) & "', " & _
                           "'" & MySqlHelper.EscapeString(txtcorreo.Text) & "', " & _
                           "'" & MySqlHelper.EscapeString(txtvendedor.Text) & "', " & _
                           "'" & MySqlHelper.EscapeString(txtotros.Text) & "', " & _
                           "'" & MySqlHelper.EscapeString(txtweb.Text.ToLower) & "', " & _
                           "'" & MySqlHelper.EscapeString(txtncuenta.Text) & "', " & _
                           "'" & MySqlHelper.EscapeString(txtbanco.Text) & "', " & _
                           "'" & MySqlHelper.EscapeString(txtimport.Text) & "', " & _
                           "'" & MySqlHelper.EscapeString(txtbancod.Text) & "', " & _
                           "" & Replace(CDbl(lbldeuda.Text), ",", ".") & ", 0);") = True Then
                MsgBox("¡Proveedor creado satisfactoriamente!", MsgBoxStyle.Information, "Proveedores")
                ' The new id is read back as the largest sproid for the same normalized RIF, sent
                ' as parameter @p0, so it picks the highest id when several suppliers share a RIF.
                nuevoid = LeerSql("select max(sproid) from proveedores where srif = @p0;", Replace(Trim(txtrif.Text.ToUpper), "-", "")).Rows(0)(0).ToString
                If SucurRed = True Then
                    ' The same insert text is handed on with code 2 and the normalized RIF.
                    EntornoSucursalPrepara(2, Replace(Trim(txtrif.Text.ToUpper), "-", ""), "INSERT INTO proveedores(snombre, srif, sobserva, stelefono, sdireccion, scorreo, " & _
                   " svendedor, scorreo1, spaginaweb, scuenta1, sbanco1, otros, svarios, ssaldo, ssaldoa) " & _
                   "VALUES('" & MySqlHelper.EscapeString(txtdescribe.Text.ToUpper) & "', " & _
                   "'" & MySqlHelper.EscapeString(Replace(Trim(txtrif.Text.ToUpper), "-", "")) & "', " & _
                   "'" & MySqlHelper.EscapeString(txtobserva.Text) & "', " & _
                   "'" & MySqlHelper.EscapeString(txttel.Text) & "', " & _
                   "'" & MySqlHelper.EscapeString(txtdir.Text) & "', " & _
                   "'" & MySqlHelper.EscapeString(txtcorreo.Text) & "', " & _
                   "'" & MySqlHelper.EscapeString(txtvendedor.Text) & "', " & _
                   "'" & MySqlHelper.EscapeString(txtotros.Text) & "', " & _
                   "'" & MySqlHelper.EscapeString(txtweb.Text.ToLower) & "', " & _
                   "'" & MySqlHelper.EscapeString(txtncuenta.Text) & "', " & _
                   "'" & MySqlHelper.EscapeString(txtbanco.Text) & "', " & _
                   "'" & MySqlHelper.EscapeString(txtimport.Text) & "', " & _
                   "'" & MySqlHelper.EscapeString(txtbancod.Text) & "', " & _
                   "" & Replace(CDbl(lbldeuda.Text), ",", ".") & ",0);", 0, False)
                End If
            Else
                ' An insert that fails leaves nuevoid empty and skips the reset, so the user can
                ' correct the input and save again.
                Exit Sub
            End If
        ElseIf Pcrea = 1 Then
            ' Update mode needs a loaded supplier id; without one nothing is written.
            If lblid.Text = Nothing Then
                MsgBox("¡No se puede modificar este Proveedor!", MsgBoxStyle.Exclamation, "Proveedores")
                Exit Sub
            End If
            ' The update rewrites every editable column and ssaldo but leaves ssaldoa untouched;
            ' the web page is stored as typed, without lowercasing.
            saveSQL = "UPDATE proveedores SET snombre ='" & MySqlHelper.EscapeString(txtdescribe.Text.ToUpper) & "', " & _
                      "srif ='" & MySqlHelper.EscapeString(Replace(Trim(txtrif.Text.ToUpper), "-", "")) & "', " & _
                      "sobserva ='" & MySqlHelper.EscapeString(txtobserva.Text) & "', " & _
                      "stelefono ='" & MySqlHelper.EscapeString(txttel.Text) & "', " & _
                      "sdireccion ='" & MySqlHelper.EscapeString(txtdir.Text) & "', " & _
                      "scorreo ='" & MySqlHelper.EscapeString(txtcorreo.Text) & "', " & _
                      "svendedor ='" & MySqlHelper.EscapeString(txtvendedor.Text) & "', " & _
                      "scorreo1='" & MySqlHelper.EscapeString(txtotros.Text) & "', " & _
                      "spaginaweb ='" & MySqlHelper.EscapeString(txtweb.Text) & "', " & _
                      "scuenta1 ='" & MySqlHelper.EscapeString(txtncuenta.Text) & "', " & _
                      "sbanco1 ='" & MySqlHelper.EscapeString(txtbanco.Text) & "', " & _
                      "otros ='" & MySqlHelper.EscapeString(txtimport.Text) & "', " & _
                      "svarios ='" & MySqlHelper.EscapeString(txtbancod.Text) & "', " & _
                      "ssaldo =" & Replace(CDbl(lbldeuda.Text), ",", ".") & _
                      " where sproid ='" & MySqlHelper.EscapeString(lblid.Text) & "';"
            If CrearVarios(saveSQL) = True Then
                ' Copies the new uppercased name into productos.pproveedor for rows whose pproid
                ' equals Val(lblid.Text). Its result is not checked, and the success message
                ' appears either way.
                save_sucu = "Update productos Set pproveedor='" & MySqlHelper.EscapeString(txtdescribe.Text.ToUpper) & "' where pproid='" & Val(lblid.Text) & "';"
                CrearVarios(save_sucu)
                MsgBox("¡Proveedor Modificado satisfactoriamente!", MsgBoxStyle.Information, "Proveedores")
                If SucurRed = True Then
                    ' Both statements are replicated, tagged "Proveedores" and "Productos", only
                    ' after the supplier update succeeded.
                    Call EntornoSucursalPrepara(2, "Proveedores", saveSQL, 0, False)
                    Call EntornoSucursalPrepara(2, "Productos", save_sucu, 0, False)
                End If
            Else
                Exit Sub
            End If
        End If
        ' Reset order after a successful save: leave create/edit mode, clear and lock the fields,
        ' reload the full list, and return to the first tab; a new supplier is then loaded by its
        ' id, as picking it from the list does, so that the form's actions work on it.
        Pcrea = 0
        cmdsaLVAR.Enabled = False
        cmdcancel.Enabled = False
        Call CtrlClear(False)
        Call BloqCtrl(True)
        ListaProveedores("")
        TabControl1.SelectTab(0)
        ' nuevoid is set only by the insert path, so after an update the form stays on the first
        ' tab; after an insert tab 1 opens only if FindProvee reports that it found the supplier.
        If nuevoid <> Nothing AndAlso FindProvee(nuevoid, 0) Then TabControl1.SelectTab(1)
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        EliminarProveedorToolStripMenuItem.PerformClick()
    End Sub


    ''' <summary>
    ''' Opens an advance (operation 6) with an initial amount of 0 and the current balance, after
    ''' confirmation. It does nothing in edit mode, with no supplier loaded (Val gives 0) or when
    ''' lblsaldo is not numeric.
    ''' </summary>
    Private Sub AumentarSaldoAFavorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AumentarSaldoAFavorToolStripMenuItem.Click
        If cmdsaLVAR.Enabled = True Then Exit Sub
        If Val(lblid.Text) = 0 Then Exit Sub
        If IsNumeric(lblsaldo.Text) = False Then Exit Sub
        Dim SMS As String
        ' SMS is a String, so the MsgBoxResult is converted to text and then compared with vbNo.
        SMS = MsgBox("¿Confirme que desea realizar un Anticipo (Aumentar Saldo a Favor PROVEEDOR)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
        "Saldo a Favor Proveedores")
        If SMS = vbNo Then Exit Sub
        PreparaCtrlPagoCobro(6, 1, 0, "Ingreso de Saldo a Proveedor", "", "0", main.lblfecaja.Text, 0, CDbl(lblsaldo.Text), 0, False, CInt(Val(lblid.Text)), "")
    End Sub

    ''' <summary>
    ''' Opens a refund (operation 7) whose amount is the whole current balance, so a zero balance is
    ''' stopped here with a message showing the currency Mone.
    ''' </summary>
    Private Sub DevoluciónDeSaldoAFavorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DevoluciónDeSaldoAFavorToolStripMenuItem.Click
        If cmdsaLVAR.Enabled = True Then Exit Sub
        If Val(lblid.Text) = 0 Then Exit Sub
        If IsNumeric(lblsaldo.Text) = False Then Exit Sub
        If CDbl(lblsaldo.Text) = 0 Then
            MsgBox("¡Saldo a Favor =  " & Mone.ToString & " " & lblsaldo.Text & "!", MsgBoxStyle.Exclamation, "No hay Saldo a favor")
            Exit Sub
        End If
        PreparaCtrlPagoCobro(7, 1, CDbl(lblsaldo.Text), "Reintegro de Saldo a Proveedor", "", "0", main.lblfecaja.Text, 0, CDbl(lblsaldo.Text), 0, False, CInt(Val(lblid.Text)), "")
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        DevoluciónDeSaldoAFavorToolStripMenuItem.PerformClick()
    End Sub

    Private Sub tlaumentarsaldo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlaumentarsaldo.Click
        AumentarSaldoAFavorToolStripMenuItem.PerformClick()
    End Sub

    Private Sub FacturasPagadasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FacturasPagadasToolStripMenuItem.Click
        lblinforma.Text = "Documentos Pagados"
    End Sub

    Private Sub ToolStripButton16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton16.Click
        ' Printing and exporting need at least one row in the historical grid.
        If dbhistoricpay.Rows.Count = 0 Then Exit Sub
        imprimirtodos(2, True)
    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        If dbhistoricpay.Rows.Count = 0 Then Exit Sub
        Dim crearexcel = New SaveFileDialog
        crearexcel.Title = "Exportar Listado Histórico " & lblinforma.Text
        crearexcel.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If crearexcel.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' ExportarReporteS reports failure by returning False, and only that case shows
                ' the error message.
                If ExportarReporteS(dbhistoricpay, "Exportar Listado Histórico " & lblinforma.Text, crearexcel.FileName, "") = False Then MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "Exportar")
            End If
            ' Any exception from the dialog is swallowed; a failed export is reported above.
            Exit Sub
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdfind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdfind.Click
        If cmdsaLVAR.Enabled = True Then Exit Sub
        If lblinforma.Text = "Sin Selección" Or lblinforma.Text = "" Then
            MsgBox("¡No ha seleccionado ninguna Opción válida!", MsgBoxStyle.Exclamation, "Sin Selección")
            Exit Sub
        End If
        ' The history is loaded for the current supplier id, the chosen filter text and the date
        ' range as the two pickers display it.
        ListaHistorica(Val(lblid.Text), lblinforma.Text, date1.Text, date2.Text)
    End Sub

    Private Sub HOYToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HOYToolStripMenuItem.Click
        tlwhere.Text = "HOY"
        ' Both ends of the range are set to the date shown on main.lblfecaja, so the search covers
        ' that single day.
        date1.Value = CDate(main.lblfecaja.Text)
        date2.Value = CDate(main.lblfecaja.Text)
    End Sub

    Private Sub ToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        tlwhere.Text = "MES ACTUAL"
        ' Keeps everything after the first two characters of the cash date and puts "01" in front,
        ' so the text must start with a two-digit day to give the first of that month.
        date1.Value = CDate("01" & Mid(main.lblfecaja.Text, 3))
        date2.Value = CDate(main.lblfecaja.Text)
    End Sub

    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Builds one payment from the dbfact rows selinicio..selfin. It requires a loaded supplier,
    ''' Legaliza returning True, seldonde equal to 1 and at least one selected row, and it refuses
    ''' to run on a branch (soy_sucursal) or for a remote company (WhereIam).
    ''' </summary>
    Private Sub tlpagar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlpagar.Click
        If cmdsaLVAR.Enabled = True Then Exit Sub
        If Val(lblid.Text) = 0 Then Exit Sub
        If Legaliza() = False Then Exit Sub
        If seldonde <> 1 Then Exit Sub
        If selmax = 0 Then
            MsgBox("¡No se ha seleccionado ningun Registro!", MsgBoxStyle.Exclamation, "Sin selección activa")
            Exit Sub
        End If
        If soy_sucursal = True Then
            MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucrusales")
            Exit Sub
        End If
        If WhereIam = True Then
            MsgBox("¡Función deshabilitada para Empresa Remota!", MsgBoxStyle.Critical, "No permitido para: " & Ser_localHost)
            Exit Sub
        End If
        If cmdsaLVAR.Enabled = True Then Exit Sub
        ' The pay button is disabled before the payment window opens, so a second click cannot
        ' start another payment.
        tlpagar.Enabled = False : Dim hijo, concept, f_emision, conc1 As String : Dim pay_total As Double
        Dim totalhaber, totaldebe As Double
        hijo = ""
        ' Column 7 gives both the debt and the amount paid, column 6 the credit side, column 2 the
        ' document number and column 0 its date. hijo packs "col1***col8***amount" for the one
        ' row.
        If selmax = 1 Then
            totaldebe = CDbl(dbfact.Item(7, selinicio).Value)
            totalhaber = CDbl(dbfact.Item(6, selinicio).Value)
            conc1 = dbfact.Item(2, selinicio).Value
            f_emision = dbfact.Item(0, selinicio).Value
            pay_total = CDbl(dbfact.Item(7, selinicio).Value)
            concept = "Pago de Documento # " & conc1 & " de fecha " & f_emision
            hijo = dbfact.Item(1, selinicio).Value & "***" & dbfact.Item(8, selinicio).Value & "***" & CDbl(dbfact.Item(7, selinicio).Value)
        Else
            ' Several rows are summed and their hijo entries joined with "~", including after the
            ' last one. With two rows owing 100 and 50, totaldebe and pay_total become 150 and
            ' hijo is "a***x***100~b***y***50~". The concept names the first and last document
            ' numbers.
            For i = selinicio To selfin
                totaldebe += CDbl(dbfact.Item(7, i).Value)
                totalhaber += CDbl(dbfact.Item(6, i).Value)
                pay_total += CDbl(dbfact.Item(7, i).Value)
                hijo &= dbfact.Item(1, i).Value & "***" & dbfact.Item(8, i).Value & "***" & CDbl(dbfact.Item(7, i).Value) & "~"
            Next
            conc1 = dbfact.Item(2, selinicio).Value & "-" & dbfact.Item(2, selfin).Value
            f_emision = "Varias Fechas"
            concept = "Pago Combinado de (" & selmax & ") Documentos # " & conc1
        End If
        ' Operation 5 receives the row count, the totals and the current balance from lblsaldo.
        PreparaCtrlPagoCobro(5, selmax, totaldebe, concept, hijo, conc1, f_emision, totalhaber, pay_total, CDbl(lblsaldo.Text), True, Val(lblid.Text), "")
    End Sub

    Private Sub DocumentosPendientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DocumentosPendientesToolStripMenuItem.Click
        lblinforma.Text = "Documentos Pendientes"
    End Sub

    Private Sub TodosLosDocumentosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodosLosDocumentosToolStripMenuItem.Click
        lblinforma.Text = "Todos los Documentos"
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If dbfact.Rows.Count = 0 Then Exit Sub
        imprimirtodos(1, True)
    End Sub

    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        If dbfact.Rows.Count = 0 Then Exit Sub
        Dim crearexcel = New SaveFileDialog
        crearexcel.Title = "Exportar Documentos por Pagar "
        crearexcel.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If crearexcel.ShowDialog = Windows.Forms.DialogResult.OK Then
                If ExportarReporteS(dbfact, "Exportar Documentos por Pagar ", crearexcel.FileName, "") = False Then MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "Exportar")
            End If
            Exit Sub
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dbpago_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dbpago.KeyUp
        miniHacer()
    End Sub

    Private Sub dbpago_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dbpago.MouseUp
        miniHacer()
    End Sub

    ''' <summary>
    ''' Runs after each key or mouse release on dbpago and records the current row in slrow1. It
    ''' enables tlanularpago, with Tag "1", only when column 6 of that row has a value.
    ''' </summary>
    Public Sub miniHacer()
        ' With an empty grid it returns before touching the button, so tlanularpago keeps its
        ' previous state.
        If dbpago.Rows.Count < 1 Then Exit Sub
        tlanularpago.Enabled = False
        slrow1 = dbpago.CurrentRow.Index
        ' A cell Value of Nothing compares equal to "" in VB, so rows with no value in column 6
        ' also leave the button disabled.
        If dbpago.Item(6, slrow1).Value = "" Then Exit Sub
        tlanularpago.Enabled = True
        tlanularpago.Tag = "1"
    End Sub

End Class
