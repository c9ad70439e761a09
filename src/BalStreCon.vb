''' <summary>
''' Maintains three grid lists: configured scales (db2), products to send as PLUs (db1) and
''' quick-access hot keys (dbhotkey). Each list is loaded at startup from a tab-separated file under
''' RGlobaL &amp; Empfolder &amp; "Servicios/" and written back by a matching Save function.
''' Products enter db1 from database queries. The refresh buttons re-read them through
''' Get_datos_bycode, which marks vanished codes with "?" so that Chekerrors can block sending.
''' seleccionar records the clicked row in slrow and toggles the toolbar, the remove, edit and
''' hot-key actions work on that index, and sending or receiving goes through Bal_ls2 for each db2
''' row of the scale model the combo offers.
''' </summary>
Public Class BalStreCon
    ''' <summary>
    ''' Row index of the last selection made through seleccionar. It is shared by db1, db2 and
    ''' dbhotkey, so which grid it refers to depends on the last grid clicked. The action buttons
    ''' rely on seleccionar enabling only the buttons that match that grid.
    ''' </summary>
    Dim slrow As Integer
    Private Sub BalStreCon_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The PLU list is written only when db1 holds more than one row. With zero or one row the
        ' file on disk keeps its previous content. The hot keys and the scale list are not saved
        ' here; they are saved when rows are added to them.
        If db1.Rows.Count > 1 Then
            SaveListaPlu()
        End If
    End Sub

    Private Sub BalStreCon_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The three loaders run one after another because each uses file number 1 and closes it
        ' before returning. A missing file leaves that grid with headers and no rows.
        OpenListBal()
        OpenProtocoldeBalanza()
        OpenHotKey()

        ' Button1_Click, cmbbalanzanumber_SelectedIndexChanged and both send loops compare against
        ' this exact item text, so renaming it means changing every one of those comparisons.
        cmbbalanzanumber.Items.Clear()
        cmbbalanzanumber.Items.Add("Ninguna")
        cmbbalanzanumber.Items.Add("Balanza ACLAS LS2")
    End Sub
    Private Function OpenListBal() As Boolean
        ' Columns are rebuilt on every call, so reloading cannot duplicate headers. The column
        ' order matches the three fields SaveListBal writes per line.
        db2.Columns.Clear()
        db2.Columns.Add(0, "Balanza")
        db2.Columns.Add(1, "IP Add")
        db2.Columns.Add(2, "Ubicación")

        db2.Columns.Item(0).Width = 200
        db2.Columns.Item(1).Width = 100
        db2.Columns.Item(2).Width = 150

        ' The path is a plain concatenation with no separator added before "Servicios/", so
        ' RGlobaL & Empfolder must already end in a separator.
        Dim path As String = RGlobaL & Empfolder & "Servicios/BalList.cfg"

        If (My.Computer.FileSystem.FileExists(path) = False) Then
            Exit Function
        End If

        Try
            FileOpen(1, path, OpenMode.Input)
            Dim readdTextLine As String() = New String(4) {}

            While EOF(1) <> True
                Dim readTextLine As String = LineInput(1)
                ' Split replaces the preallocated array. A line with fewer than three tab fields,
                ' such as "name<TAB>ip", makes readdTextLine(2) throw; the Catch then ends the
                ' load, keeping only the rows read before it.
                readdTextLine = Split(readTextLine, vbTab)
                db2.Rows.Add(readdTextLine(0), readdTextLine(1), readdTextLine(2))
            End While

        Catch ex As Exception
            FileClose(1)
        Finally
            FileClose(1)
        End Try
    End Function
    Private Function OpenProtocoldeBalanza() As Boolean
        ' The six columns match the six tab fields SaveListaPlu writes and the five fields the
        ' refresh fills into columns 1 to 5. Column 4 shows the price, labelled with Mone's text
        ' and right-aligned.
        db1.Columns.Clear()
        db1.Columns.Add(0, "Código")
        db1.Columns.Add(1, "Producto")
        db1.Columns.Add(2, "Departamento")
        db1.Columns.Add(3, "ID Dep")
        db1.Columns.Add(4, "Precio " & Mone.ToString)
        ' This unnamed column is filled from the fifth "|" field of Get_datos_bycode. That field
        ' is always empty because the returned string ends with "|".
        db1.Columns.Add(5, "")

        db1.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Item(0).Width = 100
        db1.Columns.Item(1).Width = 200
        db1.Columns.Item(2).Width = 150

        Dim path As String = RGlobaL & Empfolder & "Servicios/confBalList.cfg"
        Dim di As Integer

        If (My.Computer.FileSystem.FileExists(path) = False) Then
            Exit Function
        End If

        Try
            FileOpen(1, path, OpenMode.Input)
            Dim readdTextLine As String() = New String(6) {}

            While EOF(1) <> True
                Dim readTextLine As String = LineInput(1)
                readdTextLine = Split(readTextLine, vbTab)
                ' Each line needs six tab fields. A shorter line throws inside the loop and stops
                ' the load at that point.
                db1.Rows.Add(readdTextLine(0), readdTextLine(1), readdTextLine(2), readdTextLine(3), readdTextLine(4), readdTextLine(5))
                di += 1
            End While

        Catch ex As Exception
            FileClose(1)
        Finally
            FileClose(1)
        End Try
    End Function
    Private Function OpenHotKey() As Boolean
        ' The two columns, code and description, are what SaveHotKey writes and what the hot-key
        ' refresh and the export read.
        dbhotkey.Columns.Clear()
        dbhotkey.Columns.Add(0, "Codigo")
        dbhotkey.Columns.Add(1, "Producto")
        dbhotkey.Columns.Item(0).Width = 100
        dbhotkey.Columns.Item(1).Width = 200

        Dim path As String = RGlobaL & Empfolder & "Servicios/Balhotkey1.cfg"

        If (My.Computer.FileSystem.FileExists(path) = False) Then
            Exit Function
        End If

        Try
            FileOpen(1, path, OpenMode.Input)
            Dim readdTextLine As String() = New String(2) {}

            While EOF(1) <> True
                Dim readTextLine As String = LineInput(1)
                readdTextLine = Split(readTextLine, vbTab)
                dbhotkey.Rows.Add(readdTextLine(0), readdTextLine(1))
            End While

        Catch ex As Exception
            FileClose(1)
        Finally
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' OpenMode.Output truncates the file and rewrites every db1 row in grid order, fields in
    ''' column order, so OpenProtocoldeBalanza reads back the same layout. It returns True after
    ''' closing the file and False if anything throws.
    ''' </summary>
    Private Function SaveListaPlu() As Boolean
        Dim path As String = RGlobaL & Empfolder & "Servicios/confBalList.cfg"
        Try
            FileOpen(1, path, OpenMode.Output)

            For contador As Integer = 0 To db1.Rows.Count - 1
                ' A Nothing cell value concatenates as an empty string, so empty cells produce
                ' empty fields rather than an error.
                PrintLine(1, db1.Item(0, contador).Value & vbTab & db1.Item(1, contador).Value & vbTab & db1.Item(2, contador).Value & vbTab & db1.Item(3, contador).Value & vbTab & db1.Item(4, contador).Value & vbTab & db1.Item(5, contador).Value)
            Next

            FileClose(1)
            Return True
        Catch ex As Exception
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' Rewrites the whole hot-key file from dbhotkey as "code&lt;TAB&gt;description" lines.
    ''' tlcrearacc calls it right after adding a row and uses the True or False result to decide
    ''' which message to show.
    ''' </summary>
    Private Function SaveHotKey() As Boolean
        Dim path As String = RGlobaL & Empfolder & "Servicios/Balhotkey1.cfg"
        Try
            FileOpen(1, path, OpenMode.Output)

            For contador As Integer = 0 To dbhotkey.Rows.Count - 1
                PrintLine(1, dbhotkey.Item(0, contador).Value & vbTab & dbhotkey.Item(1, contador).Value)
            Next

            FileClose(1)
            Return True
        Catch ex As Exception
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' Rewrites the whole scale file from db2, one "type&lt;TAB&gt;IP&lt;TAB&gt;location" line per
    ''' row. It is called after Button1 adds a verified scale.
    ''' </summary>
    Private Function SaveListBal() As Boolean
        Dim path As String = RGlobaL & Empfolder & "Servicios/BalList.cfg"
        Try
            FileOpen(1, path, OpenMode.Output)

            For contador As Integer = 0 To db2.Rows.Count - 1
                PrintLine(1, db2.Item(0, contador).Value & vbTab & db2.Item(1, contador).Value & vbTab & db2.Item(2, contador).Value)
            Next

            FileClose(1)
            Return True
        Catch ex As Exception
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Acts only for the scale model the combo offers; any other choice does nothing. Location is
    ''' checked before the IP address, and the scale is added and saved only after VerificarConect
    ''' returns True. On False, no row is added and the typed values stay in place for another
    ''' attempt.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (cmbbalanzanumber.Text = "Balanza ACLAS LS2") Then
            Dim BalsecLs2 As New Bal_ls2

            If (cmbubicacion.Text = "") Then
                MsgBox("¡Debe especificar una Ubicación!", MsgBoxStyle.Exclamation, "Datos incompletos")
                Exit Sub
            End If

            If (txtipadd.Text = "") Then
                MsgBox("¡Debe especificar la dirección IP de la Balanza!", MsgBoxStyle.Exclamation, "Datos incompletos")
                Exit Sub
            End If

            If BalsecLs2.VerificarConect(txtipadd.Text) = True Then
                MsgBox("Respuesta satisfactoria desde " & txtipadd.Text, MsgBoxStyle.Information, "Comunicando con Balanza")
                ' Adding to db2 and then saving the full list keeps the file in step with the
                ' grid, including a row that tleditbal removed before editing.
                db2.Rows.Add(cmbbalanzanumber.Text, txtipadd.Text, cmbubicacion.Text)
                SaveListBal()

                ' Resetting the fields and disabling grpbalanza means another scale can only be
                ' entered through BalanzaEnListado or tleditbal.
                cmbubicacion.Text = ""
                cmbbalanzanumber.Text = "Ninguna"
                txtipadd.Text = "192.168.0.1"
                grpbalanza.Enabled = False
            End If
        Else

        End If
    End Sub
    Private Sub NuevoListadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoListadoToolStripMenuItem.Click
        Dim resp As Int16
        resp = MsgBox("¿Desea crear un Nuevo Listado personalizado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Nuevo Listado")
        If resp = vbNo Then Exit Sub

        ' Clears only the grid. The file changes only when the form closes with more than one row
        ' in db1.
        db1.Rows.Clear()

    End Sub

    Private Sub TraerTodosLosProductosEnKGToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TraerTodosLosProductosEnKGToolStripMenuItem.Click
        Dim resp As Int16
        resp = MsgBox("¿Desea crear un Nuevo Listado con todos los Productos por KG?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Nuevo Listado")
        If resp = vbNo Then Exit Sub

        ' db1 must be empty before BuscarTodosKG, because that routine colours cells by query
        ' index and assumes it equals the grid row index.
        db1.Rows.Clear()
        BuscarTodosKG()
    End Sub

#Region ".:: Seleccionar ::."
    ''' <summary>
    ''' ilo selects the grid: 0 for db1, 3 for dbhotkey and any other value for db2 (its handlers
    ''' pass 1). Each branch records the current row in slrow and enables only the buttons that act
    ''' on that grid.
    ''' </summary>
    Sub seleccionar(ByVal ilo As Integer)
        If ilo = 0 Then
            ' Returning on an empty grid avoids reading CurrentRow when it is Nothing.
            If db1.RowCount = 0 Then Exit Sub
            slrow = db1.CurrentRow.Index
            btndevol1.Enabled = True
            tleditbal.Enabled = False
            tlcrearacc.Enabled = True
            tlremove1.Enabled = False
            tlcrearacc.Enabled = True
        ElseIf ilo = 3 Then
            If dbhotkey.RowCount = 0 Then Exit Sub
            slrow = dbhotkey.CurrentRow.Index
            tlremove1.Enabled = True
            btndevol1.Enabled = False
            btndevoltodos.Enabled = False
            tleditbal.Enabled = False
            tlcrearacc.Enabled = False
        Else
            If db2.RowCount = 0 Then Exit Sub
            slrow = db2.CurrentRow.Index
            btndevol1.Enabled = False
            btndevoltodos.Enabled = False
            tleditbal.Enabled = True
            tlremove1.Enabled = False
            tlcrearacc.Enabled = False
            lgetaccesfrom.Enabled = True

            ' The scale's type and IP address are kept on lblbal1 (Text and Tag), where
            ' lgetaccesfrom_Click reads them after the grid selection may have moved.
            lblbal1.Text = db2.Item(0, slrow).Value
            lblbal1.Tag = db2.Item(1, slrow).Value
        End If
    End Sub
#End Region

    Private Sub db1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        ' Both KeyUp and MouseUp call seleccionar, so keyboard navigation updates slrow as well as
        ' clicks.
        seleccionar(0)
    End Sub

    Private Sub db1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles db1.MouseUp
        seleccionar(0)
    End Sub

    Private Sub db2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db2.KeyUp
        seleccionar(1)
    End Sub

    Private Sub db2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles db2.MouseUp
        seleccionar(1)
    End Sub

    Private Sub dbhotkey_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dbhotkey.KeyUp
        seleccionar(3)
    End Sub

    Private Sub dbhotkey_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dbhotkey.MouseUp
        seleccionar(3)
    End Sub
    Private Function BuscarTodosKG() As Boolean
        ' If the connection fails, the routine exits before touching db1. The query fills the
        ' shared myData with every product whose pmedida is 'KG'.
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Function
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select pcode, pdescribe, pdepartamento, pventa1, pdepaid, pmoneydif FROM productos where pmedida ='KG';"

        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)

            If myData.Rows.Count > 0 Then

                For contador As Integer = 0 To myData.Rows.Count - 1
                    Dim edv As Double
                    Dim pmoneydif As Integer
                    ' The stored price is normalised by Reemplazardecimales and then converted
                    ' with PriceInDifMoneyUP using pmoneydif. Val turns an empty or non-numeric
                    ' pmoneydif into 0.
                    edv = Reemplazardecimales(myData.Rows(contador)("pventa1").ToString)
                    pmoneydif = Val(myData.Rows(contador)("pmoneydif").ToString)
                    edv = PriceInDifMoneyUP(edv, pmoneydif)

                    ' When ltrue is False, only the first five products (indices 0 to 4) are shown
                    ' normally. From index 5 on, the description becomes a placeholder text and
                    ' column 2 is painted red; for example, eight KG products give five real rows
                    ' and three placeholder rows.
                    If ltrue = False And contador > 4 Then
                        db1.Rows.Add(myData.Rows(contador)("pcode").ToString, "Debe activar el Producto", "Demo - Sistemas DordaBex - Restaurant ", myData.Rows(contador)("pdepartamento").ToString, myData.Rows(contador)("pdepaid").ToString, Format(edv), "")
                        db1.Item(2, contador).Style.ForeColor = Color.Red
                    Else
                        db1.Rows.Add(myData.Rows(contador)("pcode").ToString, myData.Rows(contador)("pdescribe").ToString, myData.Rows(contador)("pdepartamento").ToString, myData.Rows(contador)("pdepaid").ToString, Format(edv), "")
                    End If
                Next

            End If

            ' The connection is closed on both the success path and the exception path, so a
            ' failed query does not leave CoN open.
            CN_Close(CoN)

        Catch ex As Exception
            CN_Close(CoN)

        End Try
    End Function
    ''' <summary>
    ''' Looks up one product by exact code with no pmedida filter, and adds at most the first
    ''' matching row to db1.
    ''' </summary>
    Friend Function BuscarSoloElKG(ByVal bfind As String) As Boolean
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Function
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select pcode, pdescribe, pdepartamento, pventa1, pdepaid, pmoneydif FROM productos where pcode = @bfind;"
        ' myCommand is shared with the other queries, so its parameters are cleared before @bfind
        ' is added; otherwise a value from an earlier call would still be attached.
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bfind", bfind)

        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            Dim fexist As Boolean = False
            Dim i As Integer = 0
            If myData.Rows.Count > 0 Then
                Dim edv As Double
                Dim pmoneydif As Integer
                edv = Reemplazardecimales(myData.Rows(i)("pventa1").ToString)
                pmoneydif = Val(myData.Rows(i)("pmoneydif").ToString)
                edv = PriceInDifMoneyUP(edv, pmoneydif)

                If ltrue = False And i > 5 Then
                    db1.Rows.Add(myData.Rows(i)("pcode").ToString, "Debe activar el Producto", "Demo ", myData.Rows(i)("pdepartamento").ToString, myData.Rows(i)("pdepaid").ToString, Format(edv), "")
                    db1.Item(2, i).Style.ForeColor = Color.Red
                Else
                    db1.Rows.Add(myData.Rows(i)("pcode").ToString, myData.Rows(i)("pdescribe").ToString, myData.Rows(i)("pdepartamento").ToString, myData.Rows(i)("pdepaid").ToString, Format(edv), "")
                End If
            End If

            CN_Close(CoN)
            Return fexist

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        ' Tag and the caption are set before ShowDialog so the modal Busqueda form can read them
        ' while it is open.
        Busqueda.Tag = "28"
        Busqueda.lblllamada.Text = "Balanzas"

        Busqueda.btnadd.Enabled = True
        Busqueda.ShowDialog()
    End Sub
    Private Sub cmbbalanzanumber_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbalanzanumber.SelectedIndexChanged
        If cmbbalanzanumber.Text = "Balanza ACLAS LS2" Then
            ' This text is shown only for the one scale model; every other choice clears it.
            lblinforme.Text = "Para que una balanza ACLAS LS2 pueda ser configurada debe tener una configuración especial en la tarjeta de red. (IP fija Local y puerta de enlace la IP de la balanza)"
        Else
            lblinforme.Text = ""
        End If
    End Sub
#Region ".:: Devoluciones ::."
    Private Sub btndevol1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndevol1.Click
        ' btndevol1 is enabled only by seleccionar(0), so slrow points at a db1 row here.
        ' Disabling the button after removal stops a second click from deleting another row
        ' through the now-stale index.
        If db1.RowCount = 0 Then Exit Sub

        db1.Rows.RemoveAt(slrow)
        btndevol1.Enabled = False
        tlcrearacc.Enabled = False
    End Sub
#End Region
    Private Sub BalanzaEnListadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BalanzaEnListadoToolStripMenuItem.Click
        ' Opens the input group with a blank location and "Ninguna", so Button1 does nothing until
        ' a model is chosen.
        grpbalanza.Enabled = True

        cmbbalanzanumber.Text = "Ninguna"
        cmbubicacion.Text = ""
        cmbbalanzanumber.Focus()
    End Sub

    Private Sub tleditbal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tleditbal.Click
        ' Moves the selected scale into the input fields and removes it from db2. The row returns
        ' only through Button1 after a successful connection check, which also rewrites the file.
        If db2.RowCount = 0 Then Exit Sub

        cmbbalanzanumber.Text = db2.Item(0, slrow).Value
        cmbubicacion.Text = db2.Item(2, slrow).Value
        txtipadd.Text = db2.Item(1, slrow).Value
        grpbalanza.Enabled = True

        db2.Rows.RemoveAt(slrow)
        tleditbal.Enabled = False
        cmbbalanzanumber.Focus()
    End Sub

    Private Sub btndevoltodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndevoltodos.Click
        If db1.RowCount = 0 Then Exit Sub

        db1.Rows.Clear()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Close triggers FormClosing, and therefore the conditional PLU save, before the form is
        ' disposed.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ToolStripDropDownButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton1.Click
        Dim resp As Int16
        resp = MsgBox("¿Desea crear una Nueva Lista de Accesos (HotKey)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Nuevo Listado")
        If resp = vbNo Then Exit Sub

        ' Clears only the grid; the hot-key file is rewritten the next time tlcrearacc saves.
        dbhotkey.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Refreshes every db1 row from the database by its code. Codes that are no longer found as KG
    ''' products get "?", the marker Chekerrors looks for. For example, a found code returning
    ''' "Desc|Dept|7|12.5|" splits into five parts, and columns 1 to 5 become Desc, Dept, 7, 12.5
    ''' and "".
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlupateplu.Click
        If db1.Rows.Count = 0 Then Exit Sub

        For codg As Integer = 0 To db1.Rows.Count - 1
            ' Blank or Nothing codes compare equal to "" and are skipped, which keeps empty rows
            ' out of the lookup.
            If db1.Item(0, codg).Value <> "" Then
                ' Get_datos_bycode returns Nothing when the connection or the query fails. In that
                ' case the refresh stops and the remaining rows keep their codes.
                Dim readTextLine As String = Get_datos_bycode(db1.Item(0, codg).Value)
                If readTextLine Is Nothing Then Exit For

                If readTextLine = "" Then
                    db1.Item(0, codg).Value = "?"
                    db1.Item(1, codg).Value = "¡Producto eliminado!"
                    db1.Item(2, codg).Value = "?"
                    db1.Item(3, codg).Value = "0"
                    db1.Item(4, codg).Value = "0"
                    db1.Item(5, codg).Value = ""
                Else
                    Dim readdTextLine As String() = Split(readTextLine, "|")

                    db1.Item(1, codg).Value = readdTextLine(0)
                    db1.Item(2, codg).Value = readdTextLine(1)
                    db1.Item(3, codg).Value = readdTextLine(2)
                    db1.Item(4, codg).Value = readdTextLine(3)
                    db1.Item(5, codg).Value = readdTextLine(4)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns "description|department|department id|price|" for a KG product with this code. It
    ''' returns "" when the product is not found, and Nothing when the connection fails or the
    ''' query throws.
    ''' </summary>
    Private Function Get_datos_bycode(ByVal bfind As String) As String
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return Nothing
        myData = New DataTable
        myCommand.Connection = CoN
        ' Both pmedida 'KG' and the exact code must match, so a product that still exists under
        ' another unit is reported as not found.
        myCommand.CommandText = "select pcode, pdescribe, pdepartamento, pventa1, pdepaid, pmoneydif FROM productos where pmedida ='KG' and pcode = @bfind;"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bfind", bfind)

        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            ' fexist starts as "", which becomes the "not found" result when the query returns no
            ' rows.
            Dim fexist As String = ""

            If myData.Rows.Count > 0 Then
                Dim edv As Double
                Dim pmoneydif As Integer
                edv = Reemplazardecimales(myData.Rows(0)("pventa1").ToString)
                pmoneydif = Val(myData.Rows(0)("pmoneydif").ToString)
                edv = PriceInDifMoneyUP(edv, pmoneydif)

                ' Only the first returned row is used. The trailing "|" gives the fifth split
                ' field as an empty string, which callers place in column 5. Format with no
                ' pattern uses the general numeric format.
                fexist = myData.Rows(0)("pdescribe").ToString & "|" & myData.Rows(0)("pdepartamento").ToString & "|" & myData.Rows(0)("pdepaid").ToString & "|" & Format(edv) & "|"
            End If

            CN_Close(CoN)
            Return fexist

        Catch ex As Exception
            CN_Close(CoN)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Does the same refresh for the hot keys, updating only the description column.
    ''' lgetaccesfrom_Click runs it through PerformClick after loading hot keys from a scale.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlupdatecom.Click
        If dbhotkey.Rows.Count = 0 Then Exit Sub

        For codg As Integer = 0 To dbhotkey.Rows.Count - 1
            If CStr(dbhotkey.Item(0, codg).Value) <> "" Then
                Dim readTextLine As String = Get_datos_bycode(dbhotkey.Item(0, codg).Value)
                If readTextLine Is Nothing Then Exit For

                If readTextLine = "" Then
                    dbhotkey.Item(0, codg).Value = "?"
                    dbhotkey.Item(1, codg).Value = "¡Producto eliminado!"
                Else
                    Dim readdTextLine As String() = Split(readTextLine, "|")
                    dbhotkey.Item(1, codg).Value = readdTextLine(0)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Copies the selected db1 row's code and description into dbhotkey and saves the whole hot-key
    ''' list immediately. Codes marked "?" fail IsNumeric, so products flagged as missing cannot
    ''' become hot keys.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlcrearacc.Click
        If db1.Rows.Count = 0 Then Exit Sub
        If db1.Item(0, slrow).Value = "" Then Exit Sub

        If Not IsNumeric(db1.Item(0, slrow).Value) Then
            MsgBox("¡El Código no es Númerico!", MsgBoxStyle.Exclamation, "Código requerido Numérico")
            Exit Sub
        End If

        dbhotkey.Rows.Add(db1.Item(0, slrow).Value, db1.Item(1, slrow).Value)
        If SaveHotKey() = True Then
            ' Disabling the button stops the same row from being added twice until it is selected
            ' again. If the save fails, the row stays in the grid and only a message is shown.
            tlcrearacc.Enabled = False
        Else
            MsgBox("No se pudo agregar al listado de Accesos", MsgBoxStyle.Exclamation, "Accesos rápidos de balanza")
        End If
    End Sub

    Private Sub tlremove1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlremove1.Click
        ' tlremove1 is enabled only by seleccionar(3), so slrow refers to a dbhotkey row here.
        If dbhotkey.RowCount = 0 Then Exit Sub
        dbhotkey.Rows.RemoveAt(slrow)
        tlremove1.Enabled = False
    End Sub

    ''' <summary>
    ''' Checks run in this order: a non-empty PLU list, a non-empty scale list, no "?" codes and an
    ''' active licence (ltrue). Only then is db1 sent to each db2 scale of the supported model.
    ''' Success is counted per scale, so with two scales where one fails, the success message still
    ''' appears.
    ''' </summary>
    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        If db1.RowCount = 0 Then
            MsgBox("¡No hay Listados de PLU para configurar!", MsgBoxStyle.Exclamation, "Listado sin Datos")
            Exit Sub
        End If

        If db2.RowCount = 0 Then
            MsgBox("¡No hay Listados de Balanzas!", MsgBoxStyle.Exclamation, "Listado de balanzas sin Datos")
            Exit Sub
        End If

        If Chekerrors(db1) Then
            MsgBox("¡Existen algunos productos no Existentes en el listado a configurar en Balanzas!", MsgBoxStyle.Exclamation, "No existe el código")
            Exit Sub
        End If

        If Not ltrue Then
            MsgBox("Licencia No activada", MsgBoxStyle.Exclamation, "Debe Activar el Producto")
            Exit Sub
        End If

        Dim valor As Integer
        For contador As Integer = 0 To db2.Rows.Count - 1
            ' Rows of any other scale type are skipped and count neither as success nor as
            ' failure.
            If db2.Item(0, contador).Value = "Balanza ACLAS LS2" Then
                Dim BalsecLs2 As New Bal_ls2
                Dim resulst As Boolean = BalsecLs2.EnviarListadoPlu(db2.Item(1, contador).Value, db1)

                If resulst = True Then
                    valor = valor + 1
                End If

            End If
        Next

        If valor > 0 Then
            MsgBox("Datos de PLU enviados Satisfactoriamente a la Balanza", MsgBoxStyle.Information, "Datos Enviados")
        Else
            MsgBox("No se ha podido enviar ninguna información a la Balanza", MsgBoxStyle.Exclamation, "No enviado")
        End If
    End Sub
    ''' <summary>
    ''' Returns True when any row's column 0 holds the "?" marker written by the refresh routines.
    ''' It works on either db1 or dbhotkey.
    ''' </summary>
    Private Function Chekerrors(ByVal dbobject As DataGridView) As Boolean
        Dim conterror As Integer
        For contador As Integer = 0 To dbobject.Rows.Count - 1
            If dbobject.Item(0, contador).Value = "?" Then
                conterror = conterror + 1
            End If
        Next

        If conterror > 0 Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Sends the hot-key list to each supported scale in db2. It stops first if the hot-key list or
    ''' the scale list is empty, or if any hot-key code is marked "?".
    ''' </summary>
    Private Sub ToolStripButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton13.Click
        If dbhotkey.RowCount = 0 Then
            MsgBox("¡No hay Listado de Accesos para configurar en Balanza!", MsgBoxStyle.Exclamation, "Listado sin Datos")
            Exit Sub
        End If

        If db2.RowCount = 0 Then
            MsgBox("¡No hay Listados de Balanzas!", MsgBoxStyle.Exclamation, "Listado de balanzas sin Datos")
            Exit Sub
        End If

        If Chekerrors(dbhotkey) Then
            MsgBox("¡Existen algunos productos no Existentes en el listado de Accesos a configurar!", MsgBoxStyle.Exclamation, "No existe el código")
            Exit Sub
        End If

        Dim valor As Integer
        For contador As Integer = 0 To db2.Rows.Count - 1
            If db2.Item(0, contador).Value = "Balanza ACLAS LS2" Then
                Dim BalsecLs2 As New Bal_ls2
                Dim resulst As Boolean = BalsecLs2.PredefinirHotKeys(db2.Item(1, contador).Value, dbhotkey)

                If resulst = True Then
                    valor = valor + 1
                End If

            End If
        Next

        If valor > 0 Then
            MsgBox("Datos de Acceso a PLU enviados Satisfactoriamente a la Balanza", MsgBoxStyle.Information, "Datos Enviados")
        Else
            MsgBox("No se ha podido enviar ninguna información a la Balanza", MsgBoxStyle.Exclamation, "No enviado")
        End If
    End Sub

    ''' <summary>
    ''' Works on the scale last selected in db2, taking its type from lblbal1.Text and its IP
    ''' address from lblbal1.Tag. RecibirLoadHotKeys fills dbhotkey, and the descriptions are then
    ''' refreshed from the database through tlupdatecom.
    ''' </summary>
    Private Sub lgetaccesfrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lgetaccesfrom.Click
        If db2.RowCount = 0 Then
            MsgBox("¡No hay Listados de Balanzas!", MsgBoxStyle.Exclamation, "Listado de balanzas sin Datos")
            Exit Sub
        End If

        ' "Ninguna" is the model text shown when no scale is chosen, so no request is made.
        If lblbal1.Text = "Ninguna" Then Exit Sub

        Dim resp As Int16
        resp = MsgBox("¿Seguro que desea Obtener los Accesos Directos Registrados en la Balanza?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Obtener Accesos desde Balanza")
        If resp = vbNo Then Exit Sub

        Dim valor As Integer
        If lblbal1.Text = "Balanza ACLAS LS2" Then
            Dim BalsecLs2 As New Bal_ls2
            Dim resulst As Boolean = BalsecLs2.RecibirLoadHotKeys(lblbal1.Tag, dbhotkey)

            If resulst = True Then
                valor = valor + 1
            End If
        Else

        End If

        If valor > 0 Then
            MsgBox("Datos Recibidos Satisfactoriamente desde Balanza", MsgBoxStyle.Information, "Datos recibidos")

            If dbhotkey.Rows.Count > 0 Then
                ' PerformClick runs the hot-key refresh, which replaces the received descriptions
                ' with current ones and marks unknown codes with "?".
                tlupdatecom.PerformClick()
            End If
        Else
            MsgBox("No se ha Recibido ninguna información desde la Balanza", MsgBoxStyle.Exclamation, "Datos No recibidos")
        End If
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        If dbhotkey.Rows.Count = 0 Then Exit Sub

        dbhotkey.Rows.Clear()
    End Sub

    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If dbhotkey.Rows.Count = 0 Then Exit Sub

        ' ExportarReporteS writes dbhotkey to the chosen file name. The filter offers .xls or
        ' tab-delimited .txt, and the True or False result selects the message.
        Dim blistado As New SaveFileDialog
        blistado.Title = "Exportar Listado de Accesos Directos "
        blistado.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"

        If blistado.ShowDialog = DialogResult.OK Then
            If ExportarReporteS(Me.dbhotkey, "Listado de Accesos directos en Balanza", blistado.FileName, "") Then
                MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
            Else
                MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
            End If
        End If
    End Sub

    Private Sub ToolStripButton3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If db1.Rows.Count = 0 Then Exit Sub

        ' Exports db1 the same way, with its own title. The dialog is shown only when the PLU grid
        ' has rows.
        Dim blistado As New SaveFileDialog
        blistado.Title = "Exportar Listado de PLU en Balanza"
        blistado.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"

        If blistado.ShowDialog = DialogResult.OK Then
            If ExportarReporteS(Me.db1, "Exportar Listado de PLU en Balanza", blistado.FileName, "") Then
                MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
            Else
                MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
            End If
        End If
    End Sub
End Class
