''' <summary>
''' Lets the user browse, search, add, rename and delete the departments kept in the linea table,
''' and hand the chosen one back to the invent or price form. CArgaLinea fills LVw1 from a query,
''' and a click or selection copies the row's name and id into txdes and txid1. A click also loads
''' that department's picture from dep&lt;id&gt;.jpg. btnnew and btnedit set aCtionTo and lock the
''' list; btnsave writes the change, copies the picture and reloads, and a successful save or
''' btncancel unlocks the list again. While btnsave is enabled a new or edit is pending, and the
''' Enter key and btnagree check this before sending a selection out. Database work goes through the
''' shared myData, myCommand, myAdapter and CoN objects, which CArgaLinea and
''' VerificarIntegridadDepart both reuse.
''' </summary>
Public Class departa

    ''' <summary>
    ''' Save mode: 0 makes btnsave insert a new linea row, 1 makes it update the row whose id is in
    ''' txid1. btnnew and btnedit set it before btnsave can run, and a successful save puts it back
    ''' to 0.
    ''' </summary>
    Dim aCtionTo As Integer

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs eCMDS, which must return the columns llinea and llinid, and rebuilds LVw1 from the
    ''' result. If ConectaLe fails, it returns at once and leaves the list as it was.
    ''' </summary>
    Sub CArgaLinea(Optional ByVal eCMDS As String = "")
        Me.Text = "Departamentos, Lineas"
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Exit Sub
        End If
        'Seleccionamos todos los articulos que cumplen la condicion

        Dim i As Integer
        myData = New DataTable
        myCommand.Connection = CoN
        ' An empty argument means the full list sorted by name; most callers also pass that same
        ' query explicitly.
        If eCMDS = "" Then
            eCMDS = "select llinea, llinid  from linea order by llinea asc;"
        End If
        myCommand.CommandText = eCMDS
        myAdapter.SelectCommand = myCommand
        Dim lsv As ListView

        Dim lvi As ListViewItem
        Try
            myAdapter.Fill(myData)
            lsv = LVw1
            With lsv
                ' Clear removes the columns as well as the items, so the two columns are added
                ' again on every load instead of piling up.
                .Clear()
                .GridLines = True
                .Columns.Add("Departamento", 200, HorizontalAlignment.Left)
                .Columns.Add("ID", 50, HorizontalAlignment.Left)
                lblinform.Text = "Registros (" & myData.Rows.Count & ")"

                For i = 0 To myData.Rows.Count - 1
                    lvi = lsv.Items.Add(myData.Rows(i).Item("llinea").ToString, 0)
                    ' A freshly added item has one subitem (its own text), so the Else branch
                    ' normally runs and puts the id at index 1, where the click and selection
                    ' handlers read it.
                    If lvi.SubItems.Count > 1 Then
                        lvi.SubItems(1).Text = myData.Rows(i).Item("llinid").ToString
                    Else
                        lvi.SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, myData.Rows(i).Item("llinid").ToString))
                    End If

                Next i
            End With
            lsv = Nothing
            CN_Close(CoN)
        Catch ex As Exception
            pcategory.Image = Nothing
            CN_Close(CoN)
            Exit Sub
        Finally
            CN_Close(CoN)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the focused row into the edit boxes and shows its picture, for example id 7 gives
    ''' ...RCust\Icount\dep7.jpg. mostrarImagen also stores that path in pcategory.Tag, which
    ''' btnsave later uses as the picture source.
    ''' </summary>
    Private Sub LVw1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LVw1.Click
        If LVw1.Items.Count = 0 Then Exit Sub
        txdes.Text = LVw1.FocusedItem.Text.ToUpper
        txid1.Text = LVw1.FocusedItem.SubItems(1).Text

        'mostrar imagen del departamento/linea
        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "RCust\Icount\dep" & txid1.Text & ".jpg") Then
            mostrarImagen(RGlobaL & Empfolder & "RCust\Icount\dep" & txid1.Text & ".jpg")
        Else
            pcategory.Image = Nothing
        End If

    End Sub

   
    ''' <summary>
    ''' No pending-edit check is needed here, because btnnew and btnedit disable LVw1 while an edit
    ''' is open.
    ''' </summary>
    Private Sub LVw1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LVw1.DoubleClick
        If LVw1.Items.Count = 0 Then Exit Sub
        'procedemos a cargar al formulario de invent el departamento seleccionado
        loAgrega()
    End Sub

    Private Sub LVw1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles LVw1.KeyPress
        ' Enter (13) sends the focused selection out through loAgrega.
        If e.KeyChar = Chr(13) Then
            If btnsave.Enabled Then Exit Sub 'si hay otra opcion en curso salimos
            loAgrega()
        End If
    End Sub

    ''' <summary>
    ''' Fills the boxes like a click but loads no picture. It enables edit, delete and accept only
    ''' when no new or edit is pending.
    ''' </summary>
    Private Sub LVw1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LVw1.SelectedIndexChanged
        If LVw1.Items.Count = 0 Then Exit Sub
        txdes.Text = LVw1.FocusedItem.Text.ToUpper
        txid1.Text = LVw1.FocusedItem.SubItems(1).Text
        ' The shown picture's path is no longer the selected row's; a click sets that row's again.
        pcategory.Tag = Nothing
        If btnsave.Enabled = False Then
            btnedit.Enabled = True
            btnkill.Enabled = True
            btnagree.Enabled = True
        End If
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbuscalo.KeyPress
        ' Enter jumps to the list, so a second Enter picks the focused row.
        If e.KeyChar = Chr(13) And LVw1.Enabled = True Then LVw1.Focus()
    End Sub

    ''' <summary>
    ''' Every keystroke queries the database again. For example, "BE" produces LIKE'BE%', a prefix
    ''' match; EscapeString keeps quotes in the typed text from ending the SQL string.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbuscalo.TextChanged
        If txtbuscalo.Text = "" Then
            CArgaLinea("select llinea, llinid  from linea order by llinea asc;")
            Exit Sub
        End If
        CArgaLinea("select llinea, llinid  from linea  where llinea LIKE'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtbuscalo.Text) & "%' order by llinea asc;")
    End Sub

  
    ''' <summary>
    ''' Does nothing unless both a name and an id are set. lbldestino 1 fills invent's department
    ''' name, id and picture, and 2 fills only price's search criterion. The form then closes
    ''' whichever value it holds.
    ''' </summary>
    Private Sub loAgrega()
        If txdes.Text <> "" And txid1.Text <> "" Then
            If lbldestino.Text = 1 Then
                invent.txtdepartamento.Text = txdes.Text
                invent.txtiddep.Text = txid1.Text
                invent.pcategory.Image = pcategory.Image
            ElseIf lbldestino.Text = 2 Then
                price.txtcriterio.Text = txdes.Text
            End If
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub txid1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txid1.KeyPress
        Select Case Asc(e.KeyChar)
            Case 8, 13, 48 To 57
                'acepata solo los valores desde el 0 hasta el 9, pero acepta tambien las teclas retroceso "BackSpace" ={8} y enter = {13}.
            Case Else
                ' Replacing the key with Chr(0) discards it, so only digits, backspace and Enter
                ' reach the box.
                e.KeyChar = Chr(0)

        End Select
        If e.KeyChar = Chr(13) And txdes.Enabled Then txdes.Focus() 'permitimos que aunque el textbox este desactivo, este pueda recibir el enfoque si pulsamos ENTER 
    End Sub

    Private Sub txdes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txdes.KeyPress
        ' Enter does not save; it only moves focus to the toolbar, so the user can then pick save.
        If e.KeyChar = Chr(13) And btnsave.Enabled Then ToolStrip1.Focus() 'Hay que darle foco al control
    End Sub

    Private Sub frmbase_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtbuscalo.Focus()
    End Sub

    Private Sub frmbase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clearing a product's department only makes sense when invent is the caller, so the erase
        ' button is enabled only for destination 1.
        If lbldestino.Text = 1 Then btnerase.Enabled = True
        CArgaLinea()
    End Sub

    ''' <summary>
    ''' Loads the file read-only into pcategory and records its path in Tag. If the file is missing
    ''' or is not an image, the picture is blanked and Tag keeps its previous value.
    ''' </summary>
    Private Sub mostrarImagen(ByVal rutaimagen As String)
        Try
            Using logo As New System.IO.FileStream(rutaimagen, IO.FileMode.Open, IO.FileAccess.Read)
            pcategory.Image = Nothing
            pcategory.Image = Image.FromStream(logo)
            'guardamos la ruta
            pcategory.Tag = rutaimagen
            logo.Close()
            End Using
        Catch ex As Exception
            pcategory.Image = Nothing
            Exit Sub
        End Try
    End Sub

    Private Sub btnnew_Click(sender As System.Object, e As System.EventArgs) Handles btnnew.Click
        If btnsave.Enabled Then Exit Sub 'si hay otra opcion en curso salimos
        aCtionTo = 0 'acion 0 = nuevo


        btnnew.Enabled = False
        btnsave.Enabled = True
        btncancel.Enabled = True
        ' Blanking Tag keeps btnsave from copying the last clicked department's picture onto the
        ' new one.
        pcategory.Image = Nothing
        pcategory.Tag = Nothing
        btnedit.Enabled = False
        btnkill.Enabled = False
        btnerase.Enabled = False
        btnagree.Enabled = False
        txdes.ReadOnly = False
        ' Setting the text fires TextChanged, which reloads the full list before LVw1 is disabled.
        txtbuscalo.Text = "" 'Limpiamos el Buscador para que no filtre  el Listview
        txtbuscalo.ReadOnly = True
        LVw1.Enabled = False
        txdes.Focus()

    End Sub

    ''' <summary>
    ''' On a failed write the form stays in edit mode, so the user can retry or cancel. Names are
    ''' stored uppercased in both the insert and the update.
    ''' </summary>
    Private Sub btnsave_Click(sender As System.Object, e As System.EventArgs) Handles btnsave.Click
        If txdes.Text = "" Then Exit Sub
        Dim MSG As String = ""
        Dim gdepid As Boolean = False
        Dim SqL As String
        If aCtionTo = 0 Then
            SqL = "INSERT INTO linea (llinea) VALUES('" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txdes.Text.ToUpper) & "');"
        Else
            SqL = "UPDATE linea SET llinea ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txdes.Text.ToUpper) & "'  where llinid ='" & txid1.Text & "';"
        End If
        If CrearVarios(SqL) Then

            ' Products keep their own copy of the department name in pdepartamento, so a rename must
            ' rewrite it for every product with that pdepaid. This runs only after the linea update
            ' succeeded, and its own result is not checked.
            If aCtionTo = 1 Then 'solo modifica text de departamento en productos
                MSG = "Update productos Set pdepartamento='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txdes.Text.ToUpper) & "' where pdepaid='" & txid1.Text & "';"
                CrearVarios(MSG)
            End If
            ' A new department's picture goes under the id that the insert gave it.
            If aCtionTo = 0 Then txid1.Text = LeerSql("select max(llinid) from linea where llinea = @p0;", txdes.Text.ToUpper).Rows(0)(0).ToString
            
            ' Copies the picture from the path in Tag to dep<id>.jpg, passing the numbers 67 and
            ' 65; a False result blanks the picture.
            If Not CambiarImagePr(pcategory.Tag, 67, 65, RGlobaL & Empfolder & "RCust\Icount\dep" & txid1.Text & ".jpg") Then pcategory.Image = Nothing
            CArgaLinea("select llinea, llinid  from linea order by llinea asc;")
            gdepid = True
        End If
        If gdepid Then ' Hubo cambios en departamento
            ' When SucurRed is set, the same SQL text is handed to EntornoSucursalPrepara, and for
            ' a rename the products update is handed over too.
            If SucurRed Then
                EntornoSucursalPrepara(2, txdes.Text, SqL, 0, False)
                If aCtionTo = 1 And MSG <> "" Then EntornoSucursalPrepara(2, "Productos", MSG, 0, False)
            End If
            txid1.Text = ""
            txdes.Text = ""

            btnnew.Enabled = True
            btnsave.Enabled = False
            btncancel.Enabled = False
            btnedit.Enabled = False
            btnkill.Enabled = False
            btnerase.Enabled = False
            btnagree.Enabled = False
            txid1.ReadOnly = True
            txdes.ReadOnly = True
            txtbuscalo.ReadOnly = False
            aCtionTo = 0
            LVw1.Enabled = True
        End If
    End Sub

    Private Sub pcategory_Click(sender As Object, e As EventArgs) Handles pcategory.Click

        ' Pictures can be chosen only while a new or edit is pending.
        If btnsave.Enabled = False Then Exit Sub

        setup.opl1.Title = "Seleccionar Imagen Para Categoria "
        setup.opl1.Filter = "Imagenes (*.Jpg, Png, Gif, Bmp) |*.jpg; *.png; *.Gif; *.bmp"

        Try
            ' The chosen file is shown, and its path goes into Tag for btnsave to copy.
            If (setup.opl1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                mostrarImagen(setup.opl1.FileName)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Clears the calling product's department by giving invent a blank name and id "0". No
    ''' database row is touched.
    ''' </summary>
    Private Sub btnerase_Click(sender As System.Object, e As System.EventArgs) Handles btnerase.Click
        'eliminara el departamento a producto
        invent.txtdepartamento.Text = ""
        invent.txtiddep.Text = "0"
        Me.Close()
        Me.Dispose()
        
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnagree.Click
        If btnsave.Enabled Then Exit Sub 'si hay otra opcion en curso salimos
        loAgrega()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        ' Routes to the Salir menu item, which closes and disposes the form.
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Restores the browsing state without reloading the list or the picture. Edit, delete and
    ''' accept stay disabled until the list selection changes again.
    ''' </summary>
    Private Sub btncancel_Click(sender As System.Object, e As System.EventArgs) Handles btncancel.Click
      
        txid1.Text = ""
        txdes.Text = ""

        btnnew.Enabled = True
        btnsave.Enabled = False
        btncancel.Enabled = False
        btnedit.Enabled = False
        btnkill.Enabled = False
        btnerase.Enabled = False
        btnagree.Enabled = False
        txid1.ReadOnly = True
        txdes.ReadOnly = True
        txtbuscalo.ReadOnly = False
        LVw1.Enabled = True
    End Sub

    Private Sub btnedit_Click(sender As System.Object, e As System.EventArgs) Handles btnedit.Click
        If btnsave.Enabled Then Exit Sub 'si hay otra opcion en curso salimos
        ' Editing needs a selected row, because the UPDATE targets the id in txid1 and the list is
        ' locked for the rest of the edit.
        If txdes.Text = "" And txid1.Text = "" Then
            MsgBox("¡No hay nada seleccionado!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Selección en blanco")
            Exit Sub
        End If
        aCtionTo = 1
        btnnew.Enabled = False
        btnsave.Enabled = True
        btncancel.Enabled = True
        btnedit.Enabled = False
        btnkill.Enabled = False
        btnerase.Enabled = False
        btnagree.Enabled = False
        txdes.ReadOnly = False
        txtbuscalo.Text = "" 'Limpiamos el Buscador para que no filtre  el Listview
        txtbuscalo.ReadOnly = True
        LVw1.Enabled = False
        txdes.Focus()

    End Sub

    Private Sub btnkill_Click(sender As System.Object, e As System.EventArgs) Handles btnkill.Click
        If txdes.Text = "" Then
            MsgBox("¡No hay nada seleccionado!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Selección en blanco")
            Exit Sub
        End If
        Dim RpTA As Short
        Dim sql As String
        ' Text here is the form caption set by CArgaLinea, "Departamentos, Lineas".
        RpTA = MsgBox("¿Desea Eliminar " & Text & " (" & txdes.Text & ")?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar " & Text)
        If RpTA = vbNo Then Exit Sub
        ' Val turns the id text into a number, for example "12" to 12, and empty text to 0.
        Dim Ytra As Integer = VerificarIntegridadDepart(CInt(Val(txid1.Text)), 0)
        ' A department still linked to products is never deleted; the count is shown instead.
        If Ytra > 0 Then MsgBox("¡Existen " & Ytra & " Productos Vinculados a este Departamento" & vbCrLf & _
          "No puede Eliminar un Departamento mientras este vinculado a Productos!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Aun existen productos vinculados") : Exit Sub
        sql = "delete from linea where llinid ='" & Val(txid1.Text) & "';"
        If CrearVarios(sql) Then
            'Eliminamos Ok En BD
            MsgBox("Registro Eliminado Satisfactoriamente", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Registro Eliminado: " & txdes.Text)
            CArgaLinea("select llinea, llinid  from linea order by llinea asc;")
            txdes.Text = ""
            txid1.Text = 0
        End If
    End Sub
    ''' <summary>
    ''' Returns how many products have pdepaid equal to sel_cmd. Because it refills the shared
    ''' myData, whatever CArgaLinea left there is replaced.
    ''' </summary>
    Private Function VerificarIntegridadDepart(ByVal sel_cmd As Int32, ByVal cu As Int16) As Integer

        ' A failed connection returns 0, the same as a department with no products; a failed query
        ' also returns 0.
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Return 0
        End If
        'Seleccionamos todos los productos vinculados al departamento

        Dim I As Integer
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select pdepaid from productos where pdepaid ='" & sel_cmd & "';"
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            I = myData.Rows.Count
            CN_Close(CoN)
            Return I
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

End Class
