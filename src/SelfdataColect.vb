' Keeps a running stock count, one row per product code, in a grid that is backed by a
' semicolon-delimited working file named by codelo in the Servicios\DTColect folder. On load the
' grid columns are built and any pending working file is reloaded. Otherwise the user starts a
' session with tlnuevo and picks a location. Each code typed in is then looked up in the MySQL
' productos table by BuscaEnProductos and added, or merged into an existing row, by AddProductos.
' The siguardaduto flag decides whether closing or finishing must write the file first, and
' finishing renames it to a stamped .csa name. A CSV import feeds each of its lines through the
' same lookup and add path.
Imports MySql.Data.MySqlClient
Imports System.IO

Public Class SelfdataColect

    ''' <summary>
    ''' slrow is set by hacer and read by the removal button. plrow is set by losearch and tells
    ''' AddProductos which row to merge into.
    ''' </summary>
    Dim slrow, plrow As Integer 'Registro en la Grilla
    ''' <summary>
    ''' Set by losearch from the matched row's quantity cell. AddProductos adds the newly entered
    ''' quantity to it when merging.
    ''' </summary>
    Dim gto As Double = 0 'La Cantidad de Productos en la Grilla, ya registrados
    ''' <summary>
    ''' Built once when the form is created, so each value of YoSoy has its own single working file
    ''' and session name.
    ''' </summary>
    Dim codelo As String = "DCT" + YoSoy + "01"
    ''' <summary>
    ''' Location code set only through DevUbica. BuscaEnProductos uses it to choose which stock
    ''' column to read, and AddProductos stores it in column 5 of each new row.
    ''' </summary>
    Dim lAubica As Short = 0
    ''' <summary>
    ''' True only after a successful GuardarDatta. Adding or removing a row resets it, and closing
    ''' or finishing writes the file only while it is False.
    ''' </summary>
    Dim siguardaduto As Boolean = False

    Sub New()

        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub SelfdataColect_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' The save's result is not checked, so the form closes whether or not the write succeeds.
        If siguardaduto = False And db1.RowCount > 0 Then
            GuardarDatta(lblfilenam.Text)
        End If
        Me.Dispose()
    End Sub

    Private Sub SelfdataColect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblfuncion.BackColor = MyColorDordaBex
        CargarData()
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        Me.Close()
    End Sub

    Private Sub RegresarAVentasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegresarAVentasToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' An empty lblcode is how AddProductos and txtcant_KeyPress tell that no product is currently
    ''' selected. The numeric labels are set to 0, which shows as "0".
    ''' </summary>
    Private Sub Limpiar()
        lblcode.Text = ""
        lbliddep.Text = 0
        lblsubdep.Text = 0
        lbldepartament.Text = ""
        lblproducto.Text = ""
        lbltipoprod.Text = ""
        lblexiste.Text = 0
        lblcontado.Text = 0
    End Sub

    ''' <summary>
    ''' Enter with an empty box does nothing. A location must be chosen first. When manual quantity
    ''' is off, the product is added at once with quantity 1; when it is on, the add happens on
    ''' Enter in txtcant.
    ''' </summary>
    Private Sub txtsearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            If txtsearch.Text = "" Then
                Return
            End If
            If lblubicaci.Text = "Sin Ubicación" Then
                MsgBox("¡Debe definir la ubicación del Inventario!", MsgBoxStyle.Exclamation, "Seleccione la ubicación del Inventario")
                Return

            End If

            If BuscaEnProductos(txtsearch.Text) = True Then
                'Si permite cantidad puede buscar
                If txtcant.Enabled = True Then
                    txtcant.Focus()
                Else
                    AddProductos()
                    txtsearch.Focus()
                End If

            Else
                MsgBox("¡No existe el producto solicitado!", MsgBoxStyle.Exclamation, "No existe el código " & txtsearch.Text)
                txtsearch.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs a product loaded by BuscaEnProductos. Every early exit returns the default False, and
    ''' only a completed add or merge returns True.
    ''' </summary>
    Private Function AddProductos() As Boolean

        If lblcode.Text = "" Then
            MsgBox("No hay producto definido", MsgBoxStyle.Exclamation, "Producto No definida")
            Exit Function
        End If

        If txtcant.Enabled = True Then
            If Not IsNumeric(txtcant.Text) Then
                MsgBox("Cantidad inforrecta", MsgBoxStyle.Exclamation, "Cantidad No definida")
                Exit Function
            End If
            ' The text is compared to a number through implicit conversion, so zero is accepted
            ' and only negative values are refused.
            If txtcant.Text < 0 Then
                MsgBox("Cantidad inforrecta", MsgBoxStyle.Exclamation, "Cantidad No definida")
                Exit Function
            End If
        Else
            ' Without manual quantity, any non-numeric text counts as one unit. An import can
            ' still pass a numeric file quantity through here unchanged.
            If Not IsNumeric(txtcant.Text) Then txtcant.Text = 1
        End If
        Dim input As Double = txtcant.Text

        ' losearch also fills plrow, gto and lblcontado, and the duplicate prompt below shows
        ' lblcontado.
        If losearch(lblcode.Text) Then
            If lbladvierte.Text = "Si Advertir" Then
                Dim respuestca As Short

                respuestca = MsgBox("¡El producto ya existe en el listado!" & vbCrLf & "¿Desea sumar la existencia nueva (" & txtcant.Text & ") a la anterior contabilizada (" & lblcontado.Text & ")?", MsgBoxStyle.Question + vbYesNo, "Producto ya Contabilizado")
                If respuestca = vbNo Then
                    Exit Function
                End If
            End If
            ' Example: the row already holds 5 and 3 is entered, so the cell becomes 8. Answering
            ' No at the prompt leaves the row unchanged.
            input = input + gto
            db1.Item(2, plrow).Value = input

        Else
            ' Cell order must match the seven columns built in CargarData. Sub-department comes
            ' from a label that BuscaEnProductos always sets to 0, and Extras is left empty.
            db1.Rows.Add(lblcode.Text, lblproducto.Text, CDbl(txtcant.Text), Val(lbliddep.Text), Val(lblsubdep.Text), lAubica, "")
        End If
        ' Limpiar runs before the status text is built, but txtcant is cleared only later, so the
        ' message still shows the quantity just added.
        Limpiar()
        lblfuncion.Text = "Producto Agregado al listado, Cantidad " & txtcant.Text

        ' Once a product is in the list the location menu is locked. The location menu handlers
        ' also refuse a change while rows exist.
        If tlubica.Enabled = True Then tlubica.Enabled = False
        Suma_TotalProds()
        txtsearch.Clear()
        txtcant.Clear()
        txtsearch.Focus()
        siguardaduto = False
        Return True
    End Function

    ''' <summary>
    ''' Opens the connection with ConectaLe and reads the first product whose pcode equals bfind. It
    ''' fills the detail labels and closes the connection on every path after a successful connect.
    ''' Returns False on a failed connection, on no match, or on any exception.
    ''' </summary>
    Friend Function BuscaEnProductos(ByVal bfind As String) As Boolean
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Return False
        End If
        myData = New DataTable()
        myCommand.Connection = CoN
        Dim bpor As String = "pcode"

        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bfind", bfind)
        ' Only the fixed column name is joined into the SQL text; the searched code travels as the
        ' @bfind parameter.
        myCommand.CommandText = "select pcode,pdepaid,pdepartamento,pdescribe,pexiste,pdeposito1,pdeposito2,pdeposito3,pcomprometido,pproduce,pmedida FROM productos where " & bpor & "=@bfind;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                lblcode.Text = myData.Rows(0).Item("pcode").ToString
                lblproducto.Text = myData.Rows(0).Item("pdescribe").ToString
                lbliddep.Text = Val(myData.Rows(0).Item("pdepaid").ToString)
                Dim spd As Double = 0
                ' Locations 1 to 3 show one deposit column, and 4 reads the same column as 3. Any
                ' other value shows the sum of six stock columns rounded to 3 decimals. Example:
                ' pexiste 10, pdeposito1 2.5 and the rest 0 gives 12.5.
                If lAubica = 1 Then
                    spd = Reemplazardecimales(myData.Rows(0).Item("pdeposito1").ToString)
                ElseIf lAubica = 2 Then
                    spd = Reemplazardecimales(myData.Rows(0).Item("pdeposito2").ToString)
                ElseIf lAubica = 3 Then
                    spd = Reemplazardecimales(myData.Rows(0).Item("pdeposito3").ToString)
                ElseIf lAubica = 4 Then
                    spd = Reemplazardecimales(myData.Rows(0).Item("pdeposito3").ToString)
                Else
                    spd = Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("pexiste").ToString)) +
                       CDbl(Reemplazardecimales(myData.Rows(0).Item("pdeposito1").ToString)) +
                       CDbl(Reemplazardecimales(myData.Rows(0).Item("pdeposito2").ToString)) +
                       CDbl(Reemplazardecimales(myData.Rows(0).Item("pdeposito3").ToString)) +
                       CDbl(Reemplazardecimales(myData.Rows(0).Item("pcomprometido").ToString)) +
                       CDbl(Reemplazardecimales(myData.Rows(0).Item("pproduce").ToString)), 3)
                End If
                lbltipoprod.Text = myData.Rows(0).Item("pmedida").ToString
                lblsubdep.Text = 0
                lbldepartament.Text = myData.Rows(0).Item("pdepartamento").ToString
                lblproducto.Text = myData.Rows(0).Item("pdescribe").ToString
                lblexiste.Text = spd
                lblcontado.Text = 0
                lblfuncion.Text = "Encontrado Producto " & lblproducto.Text

                CN_Close(CoN)
                Return True
            Else
                lblfuncion.Text = "No existe el producto " & txtsearch.Text
                ' Limpiar empties lblcode here, so a later AddProductos refuses to add the
                ' previous product.
                Limpiar()
                CN_Close(CoN)
                Return False
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Compares codes case-insensitively and keeps scanning after a hit, so with duplicate codes
    ''' the last matching row sets plrow and gto. An empty code returns the default False without
    ''' scanning.
    ''' </summary>
    Private Function losearch(ByVal bfind As String) As Boolean
        If bfind = "" Then Exit Function

        Dim encontradou As Boolean = False
        For y As Integer = 0 To db1.RowCount - 1
            If UCase(db1.Item(0, y).Value) = UCase(bfind) Then
                encontradou = True
                plrow = y
                ' Rows reloaded from the file hold text, and this cell is converted implicitly to
                ' Double.
                gto = db1.Item(2, y).Value
                lblcontado.Text = gto
            End If
        Next
        If encontradou = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Acts as a shortcut that fires the manual-quantity menu item.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlf2.Click
        DefinirCantidadManualToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Works only when no session is active. It names the session with codelo, empties the grid and
    ''' resets the location, so a location must be picked before searching.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlnuevo.Click

        If lblfilenam.Text <> "Sin Nombre" Then Exit Sub
        lblfuncion.Text = "Escriba el Código del producto y pulse enter para buscar e incluir"
        tlnuevo.Enabled = False
        tlterminar.Enabled = True
        lblfilenam.Text = codelo
        db1.Rows.Clear()
        lblubicaci.Text = "Sin Ubicación"
        tlubica.Enabled = True
        txtsearch.Enabled = True
        txtsearch.Focus()
    End Sub

    ''' <summary>
    ''' Builds the seven grid columns whose index order the other methods rely on: 0 code, 2
    ''' quantity, 5 location. If the working file exists, the previous session is resumed from it;
    ''' otherwise the form is left idle with only tlnuevo enabled.
    ''' </summary>
    Private Function CargarData() As Boolean

        db1.Columns.Clear()
        db1.Columns.Add(0, "Código") 'Codigo Producto
        db1.Columns.Add(1, "Producto") 'Descripcion Prod
        db1.Columns.Add(2, "Recolectado") 'Cantidad Prod
        db1.Columns.Add(3, "ID Dep.") 'Departamento
        db1.Columns.Add(4, "ID S-Dep.") 'SubDepartamento
        db1.Columns.Add(5, "Ubicación") 'lAubica
        db1.Columns.Add(6, "Extras")

        db1.Columns(0).Width = 100
        db1.Columns(1).Width = 250
        db1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        db1.Rows.Clear()

        Suma_TotalProds()

        Dim carpet As String = RGlobaL & Empfolder & "Servicios\DTColect"
        If Not My.Computer.FileSystem.DirectoryExists(carpet) Then
            My.Computer.FileSystem.CreateDirectory(carpet)
        End If

        Dim nfule As String = RGlobaL & Empfolder & "Servicios\DTColect\" & codelo & ".csv"
        Dim tsv() As String
        ' With no file the name shows "Sin Nombre". Other handlers use that text to tell that no
        ' session is active.
        If Not My.Computer.FileSystem.FileExists(nfule) Then
            lblfilenam.Text = "Sin Nombre"
            txtsearch.Enabled = False
            tlnuevo.Enabled = True
            tlterminar.Enabled = False
            Return False
        Else
            txtsearch.Enabled = True
            lblfilenam.Text = codelo
            tlnuevo.Enabled = False
            tlterminar.Enabled = True

            txtsearch.Focus()
            Try
                FileOpen(1, nfule, OpenMode.Input)

                ' Each line yields eight fields because of the trailing ";". A line with fewer
                ' than seven fields is skipped, and loading goes on with the next line.
                Do While Not EOF(1)
                    ReDim tsv(8)
                    tsv = Split(LineInput(1), ";")
                    If UBound(tsv) < 6 Then Continue Do
                    ' While the label still reads "Sin Ubicación", the first loaded line sets the
                    ' location from its sixth field, and later lines leave it alone.
                    If lblubicaci.Text = "Sin Ubicación" Then DevUbica(Val(tsv(5)))
                    ' Cells are added as text, and Suma_TotalProds skips any quantity that is not
                    ' numeric.
                    db1.Rows.Add(tsv(0), tsv(1), tsv(2), tsv(3), tsv(4), tsv(5), tsv(6))
                Loop
                FileClose(1)

                Suma_TotalProds()
                Return True
            Catch ex As Exception

                FileClose(1)
                Return False
            Finally
                FileClose(1)
            End Try

        End If
    End Function

    ''' <summary>
    ''' 1 to 3 name a deposit and anything else means local stock; the label and lAubica follow.
    ''' </summary>
    Private Sub DevUbica(ByVal ilo As Short)
        lAubica = ilo

        If ilo = 1 Then
            lblubicaci.Text = "Deposito 1"
        ElseIf ilo = 2 Then
            lblubicaci.Text = "Deposito 2"
        ElseIf ilo = 3 Then
            lblubicaci.Text = "Deposito 3"
        Else
            lblubicaci.Text = "Existencia Local"

        End If
    End Sub

    ''' <summary>
    ''' Overwrites the file with every grid row, writing each cell followed by ";". Seven columns
    ''' therefore give eight fields, for example "A1;Tornillo;5;3;0;1;;", which is the shape
    ''' CargarData reads back. Any exception returns False and leaves siguardaduto unchanged.
    ''' </summary>
    Private Function GuardarDatta(ByVal lnamefile As String) As Boolean
        If Not My.Computer.FileSystem.DirectoryExists(RGlobaL & Empfolder & "Servicios\DTColect") Then
            My.Computer.FileSystem.CreateDirectory(RGlobaL & Empfolder & "Servicios\DTColect")
        End If
        Dim nfule As String = RGlobaL & Empfolder & "Servicios\DTColect\" & lnamefile & ".csv"

        Try

            FileOpen(1, nfule, OpenMode.Output)

            For x As Integer = 0 To db1.Rows.Count - 1
                Dim coleina As String = ""
                For w As Integer = 0 To db1.ColumnCount - 1
                    coleina = coleina & db1.Item(w, x).Value & ";"
                Next
                PrintLine(1, coleina)
            Next
            FileClose(1)
            siguardaduto = True
            Return True
        Catch ex As Exception
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Requires an active session with rows and a Yes from the user. Unsaved data is written first,
    ''' and the finish is abandoned with a message if that write fails.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlterminar.Click

        If lblfilenam.Text = "Sin Nombre" Then Exit Sub
        If db1.Rows.Count = 0 Then Exit Sub

        Dim respuest As Short
        respuest = MsgBox("¿Confirme que desea terminar el proceso de recolección desde este equipo?", MsgBoxStyle.Question + vbYesNo, "Recolección de Existencias finalizada")
        If respuest = vbNo Then Exit Sub

        If siguardaduto = False Then
            If Not GuardarDatta(lblfilenam.Text) Then
                MsgBox("¡Error al almacenar el archivo, verifique los medios!", MsgBoxStyle.Exclamation, "Almacenando datos")
                Exit Sub
            End If
        End If
        Dim WothFile As String = RGlobaL & Empfolder & "Servicios\DTColect\" & lblfilenam.Text & ".csv"
        ' The new name is "Pro" plus the session name, the date label without slashes, and the
        ' first four characters of the time label without colons. For example, a time of
        ' "14:35:20" contributes "1435".
        Dim Newfile As String = Trim("Pro" & lblfilenam.Text & Replace(main.lblfecaja.Text, "/", "") & Strings.Left(Replace(main.lblhora.Text, ":", ""), 4)) & ".csa"
        Dim finaldir As String = RGlobaL & Empfolder & "Servicios\DTColect\" & Newfile

        If My.Computer.FileSystem.FileExists(WothFile) Then
            Try
                ' RenameFile takes only the new file name, so the file stays in the same folder;
                ' finaldir is built separately for the check below.
                My.Computer.FileSystem.RenameFile(WothFile, Newfile)
                ' The form returns to idle only if the renamed file is found. Any exception during
                ' the rename is swallowed with no message, and the session stays as it was.
                If My.Computer.FileSystem.FileExists(finaldir) Then
                    MsgBox("Proceso de Recolección de Existencias finalizado en este Equipo " & YoSoy, MsgBoxStyle.Information, "Archivo procesado Satisfactoriamente")
                    lblfilenam.Text = "Sin Nombre"
                    db1.Rows.Clear()
                    tlnuevo.Enabled = True
                    tlterminar.Enabled = False
                    txtsearch.Enabled = False
                    txtcant.Enabled = False
                    Suma_TotalProds()
                    tlubica.Enabled = False
                End If
            Catch ex As Exception

            End Try
        End If


    End Sub

    ''' <summary>
    ''' Has no effect without an active session. The checked state and txtcant.Enabled are flipped
    ''' together, and AddProductos reads txtcant.Enabled to decide whether to validate the quantity.
    ''' </summary>
    Private Sub DefinirCantidadManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefinirCantidadManualToolStripMenuItem.Click

        If lblfilenam.Text = "Sin Nombre" Then Exit Sub

        If DefinirCantidadManualToolStripMenuItem.Checked = True Then
            DefinirCantidadManualToolStripMenuItem.CheckState = CheckState.Unchecked
            txtcant.Enabled = False
        Else
            DefinirCantidadManualToolStripMenuItem.CheckState = CheckState.Checked
            txtcant.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only the label text "Si Advertir" makes AddProductos ask before merging a duplicate code.
    ''' </summary>
    Private Sub tladvierte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tladvierte.Click
        If lbladvierte.Text = "No Advertir" Then
            lbladvierte.Text = "Si Advertir"
        Else
            lbladvierte.Text = "No Advertir"
        End If
    End Sub

    Private Sub db1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        hacer()
    End Sub

    ''' <summary>
    ''' Records the grid's current row so btndevol1 knows which row to remove, and enables that
    ''' button.
    ''' </summary>
    Private Sub hacer()
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
        btndevol1.Enabled = True
    End Sub

    Private Sub db1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles db1.MouseUp
        hacer()
    End Sub

    Private Sub btndevol1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndevol1.Click
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim respuest As Short
        ' The prompt shows the quantity cell of the selected row.
        respuest = MsgBox("¿Desea remover el producto: " & db1.Item(2, slrow).Value & "?", MsgBoxStyle.Question + vbYesNo, "Remover producto ya contabilizado")
        If respuest = vbNo Then Exit Sub

        ' The last row is removed through Clear so the location can be chosen again.
        If db1.Rows.Count > 1 Then
            db1.Rows.RemoveAt(slrow)
            Suma_TotalProds()
        Else
            db1.Rows.Clear()
            Suma_TotalProds()
            If tlubica.Enabled = False Then tlubica.Enabled = True

        End If
        ' The button is disabled again, so a new row must be selected through hacer before slrow
        ' is used again.
        btndevol1.Enabled = False
        siguardaduto = False
    End Sub

    ''' <summary>
    ''' Adds only the numeric quantity cells. Example: 5, 2.5 and a text cell give a total of 7.5
    ''' and an item count of 3. The total is formatted through My_Formati.
    ''' </summary>
    Private Sub Suma_TotalProds()
        Dim lasuma As Double
        For y As Integer = 0 To db1.Rows.Count - 1
            If IsNumeric(db1.Item(2, y).Value) Then
                lasuma = lasuma + db1.Item(2, y).Value
            End If
        Next
        lblitemmax.Text = db1.RowCount
        lbltotalcant.Text = My_Formati(lasuma, 3, 1)
    End Sub

    Private Sub txtcant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcant.KeyPress
        ' For products measured as "UNI" only digits, Backspace and Enter are allowed. Other
        ' products also accept a decimal separator, which Cambiadecimales converts first.
        If lbltipoprod.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr
                Case Else
                    e.KeyChar = Chr(0)   ' So the event doesn't pass to the TextBox
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            Select Case e.KeyChar
                Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
                Case Else
                    e.KeyChar = Chr(0)   ' So the event doesn't pass to the TextBox
            End Select
        End If

        ' Chr(Keys.Enter) equals ControlChars.Cr, which passes both filters above. The add happens
        ' only when a search code and a looked-up product are both present.
        If e.KeyChar = Chr(Keys.Enter) Then
            If txtsearch.Text = "" Then
                Return
            End If
            If lblcode.Text = "" Then
                Return
            End If
            AddProductos()
            txtsearch.Focus()
        End If

    End Sub

    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Dim Savdlg As New SaveFileDialog
        Savdlg.Title = "Exportar Informe "
        Savdlg.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If Savdlg.ShowDialog() = DialogResult.OK Then

                ' The footer passed to ExportarReporteS pairs the item count and total labels with
                ' their captions, separated by tabs. Any exception during the export is swallowed.
                If ExportarReporteS(db1, "Listado de Recolector " & lblfilenam.Text, Savdlg.FileName, vbCrLf & Label3.Text & vbTab & lblitemmax.Text & vbTab & Label4.Text & vbTab & lbltotalcant.Text) Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
                End If


            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        showhelp1("colectorvirtual", "")
    End Sub

    ''' <summary>
    ''' The same guard is used by each location item: the location can change only while the grid is
    ''' empty. Code 0 selects local stock.
    ''' </summary>
    Private Sub ExistenciaLocalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExistenciaLocalToolStripMenuItem.Click
        If db1.Rows.Count > 0 Then
            MsgBox("¡No puede cambiar la ubicación si ya agregó productos al ajuste!", MsgBoxStyle.Exclamation, "No se puede cambiar de Ubicación")
            Exit Sub
        End If
        DevUbica(0)
    End Sub

    Private Sub Deposito1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Deposito1ToolStripMenuItem.Click
        If db1.Rows.Count > 0 Then
            MsgBox("¡No puede cambiar la ubicación si ya agregó productos al ajuste!", MsgBoxStyle.Exclamation, "No se puede cambiar de Ubicación")
            Exit Sub
        End If

        DevUbica(1)
    End Sub

    Private Sub Deposito2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Deposito2ToolStripMenuItem.Click
        If db1.Rows.Count > 0 Then
            MsgBox("¡No puede cambiar la ubicación si ya agregó productos al ajuste!", MsgBoxStyle.Exclamation, "No se puede cambiar de Ubicación")
            Exit Sub
        End If
        DevUbica(2)
    End Sub

    Private Sub Deposito3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Deposito3ToolStripMenuItem.Click
        If db1.Rows.Count > 0 Then
            MsgBox("¡No puede cambiar la ubicación si ya agregó productos al ajuste!", MsgBoxStyle.Exclamation, "No se puede cambiar de Ubicación")
            Exit Sub
        End If
        DevUbica(3)
    End Sub


    ''' <summary>
    ''' Allowed only with no active session and an empty grid. A location must already be chosen,
    ''' because each imported line is looked up against it.
    ''' </summary>
    Private Sub ImportarArchivoCSVDeOtrosMediosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarArchivoCSVDeOtrosMediosToolStripMenuItem.Click
        If lblfilenam.Text <> "Sin Nombre" Then Exit Sub
        If tlterminar.Enabled = True Then Exit Sub

        If db1.RowCount > 0 Then
            MsgBox("¡Se esta procesando una recolección actualmente!", MsgBoxStyle.Exclamation, "Recolección en Proceso")
            Exit Sub
        End If

        Dim respuest As Short
        respuest = MsgBox("Para importar Archivos CSV desde otros medios, el archivo debe tener las siguientes caracteristicas" & vbCrLf & "Columna 1 - Código del producto" & vbCrLf & _
                          "Columna 2 - Cantidad de Existencias colectadas" & vbCrLf & "¿Cumple el archivo con estas condiciones?", MsgBoxStyle.Question + vbYesNo, "Importar archivo CSV Delimitado por "";""")
        If respuest = vbNo Then Exit Sub
        If lblubicaci.Text = "Sin Ubicación" Then
            MsgBox("Por favor defina la Ubicación del Inventario e intente de Nuevo", MsgBoxStyle.Exclamation, "Falta la ubicación del Inventario a comparar")
            tlubica.Enabled = True
            Exit Sub
        End If
        Dim Savdlg As New OpenFileDialog
        Savdlg.Title = "Importar Archivo de datos de Otros Medios"
        Savdlg.Filter = "Archivo CSV (delimitado por comas) |*.CSV"
        Try
            If Savdlg.ShowDialog() = DialogResult.OK Then

                If AbrirArchivo(Savdlg.FileName) Then
                    MsgBox("Importado satisfactoriamente el Archivo CSV", MsgBoxStyle.Information, "Archivo Procesado")
                    ' AbrirArchivo turns warnings off so that repeated codes in the file merge
                    ' silently. Here they are turned back on and the new session is saved at once.
                    lbladvierte.Text = "Si Advertir"
                    If Not GuardarDatta(lblfilenam.Text) Then
                        MsgBox("¡Error al almacenar el archivo, verifique los medios!", MsgBoxStyle.Exclamation, "Almacenando datos")
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a session under codelo, then trims each line, strips single and double quotes and
    ''' splits it on ";" into code and quantity. A line is added through BuscaEnProductos and
    ''' AddProductos only if the code exists and the quantity is numeric, so repeated codes are
    ''' summed. Returns True if at least one row results.
    ''' </summary>
    Private Function AbrirArchivo(ByVal nfile As String) As Boolean

        lblfuncion.Text = "Iniciando proceso de Importación de archivo CSV Recolectado de Otros medios"
        tlnuevo.Enabled = False
        tlterminar.Enabled = True
        lblfilenam.Text = codelo
        db1.Rows.Clear()
        tlubica.Enabled = False
        txtsearch.Enabled = True
        txtsearch.Focus()
        If lbladvierte.Text = "Si Advertir" Then lbladvierte.Text = "No Advertir"
        Dim tsv() As String
        Try
            FileOpen(1, nfile, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Dim g As Integer = 1
            Do While Not EOF(1)
                ReDim tsv(50)
                tsv = Split(Replace(Replace(Trim(LineInput(1)), "'", ""), """", ""), ";")
                txtcant.Text = ""
                ' A line without ";" has no tsv(1), so the import ends through the Catch with
                ' False, while rows already added stay in the grid.
                lblfuncion.Text = "Leyendo Item " & g & " - Código (" & tsv(0) & ") Cantidad = " & tsv(1)
                ' The repaint lets the progress text appear while the loop is still running.
                Me.Refresh()
                If BuscaEnProductos(tsv(0)) Then
                    If IsNumeric(tsv(1)) Then
                        txtcant.Text = tsv(1)
                        AddProductos()
                    End If
                End If

                g += 1
            Loop
            FileClose(1)
            If db1.RowCount > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

End Class
