''' <summary>
''' Runs one catalog operation against each branch database listed in the central sucursal table, or
''' against a single chosen branch, and writes a running log of the results. On load it fills the
''' db1 grid with each branch's id, name, host and database name. When the form is shown, it walks
''' that grid on the UI thread and sends each row to one worker, chosen by the numeric value in
''' lblaqui. Each worker reads the item code from lblparametros and SQL text from lblsentencias,
''' checks the branch with VerificarALGO_en_SUC, and writes through CrearVariosSuc. All workers
''' share the errort tally: if it is nonzero after the loop, the form stays open so the log in
''' txtinforma can be read; otherwise the form closes itself.
''' </summary>
Public Class TrabajaSucursal
    ''' <summary>
    ''' Failure tally shared by all workers for the current pass. Shown sets it to zero before the
    ''' loop and reads it afterwards to decide whether the form closes.
    ''' </summary>
    Private errort As Integer = 0
    Dim idsucursalunica As Boolean = True
    ''' <summary>
    ''' Per-row gate for the dispatch loop. It starts True, so when lblall holds no positive id,
    ''' every row is processed. Once lblall is positive, each row first sets it False, and only a
    ''' row whose id matches sets it back to True.
    ''' </summary>
    Dim polina As Boolean = True
    Private Sub TrabajaSucursal_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        lbltitulo1.BackColor = MyColorDordaBex
        Me.Text = "Aplicando Cambios a Sucursal"
        ' The grid must be filled here, before Shown, because Shown chooses between the empty-list
        ' message and the processing loop from db1.Rows.Count.
        CArgarSucursales()
    End Sub
    Private Sub CArgarSucursales()
        ' Columns are rebuilt on each call, so a repeated load does not stack duplicate columns.
        ' Only the first four columns are filled from the query; Observación stays blank.
        db1.Columns.Clear()
        db1.Columns.Add(0, "Sucursal")
        db1.Columns.Add(1, "Nombre")
        db1.Columns.Add(2, "Dirección")
        db1.Columns.Add(3, "Base de Datos")
        db1.Columns.Add(4, "Observación")
        db1.Columns(1).Width = 100
        ' If the connection to the central database fails, this call adds no rows, and Shown then
        ' reports an empty branch list.
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
        Else
            ' A fresh DataTable is created for each query, so rows from an earlier fill of the
            ' shared myData never reach the grid.
            myData = New DataTable
            myCommand.Connection = CoN
            ' The column order here fixes the grid layout that Shown relies on. Cell 0 is idsuc,
            ' cell 1 the name, cell 2 suc_equipo (passed as the host) and cell 3 suc_folder
            ' (passed as the database name).
            myCommand.CommandText = "select idsuc, suc_name, suc_equipo, suc_folder from sucursal order by idsuc asc;"
            myAdapter.SelectCommand = myCommand
            Try
                ' Rows are cleared only after Fill succeeds. A query exception jumps to Catch,
                ' which only closes the connection, leaves the grid as it was, and shows the user
                ' no message.
                myAdapter.Fill(myData)
                db1.Rows.Clear()
                If myData.Rows.Count > 0 Then
                    For j = 0 To myData.Rows.Count - 1
                        db1.Rows.Add(myData.Rows(j).Item("idsuc").ToString, myData.Rows(j).Item("suc_name").ToString, _
                                     myData.Rows(j).Item("suc_equipo").ToString, myData.Rows(j).Item("suc_folder").ToString)
                    Next
                    ' CoN is not declared in this class, so it is closed on every path: with rows,
                    ' without rows, and on exception.
                    CN_Close(CoN)
                Else
                    CN_Close(CoN)
                End If
            Catch ex As Exception
                CN_Close(CoN)
            End Try
        End If
    End Sub
    Private Sub TrabajaSucursal_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        ' Shown runs after the form is first painted. The log box is cleared and Refresh forces a
        ' repaint before the long synchronous loop below blocks the message pump.
        txtinforma.Text = ""
        Me.Refresh()
        ' With no branches there is nothing to process, so the accept button is enabled to let the
        ' user dismiss the message.
        If db1.Rows.Count = 0 Then
            lblinforma.Text = "No hay Sucursales Listadas (" & CStr(db1.Rows.Count) & ")"
            cmdaccept.Enabled = True
        Else
            ' The one-second pause runs on the UI thread. It leaves the branch count visible
            ' before work starts, but the form does not respond during it.
            Threading.Thread.Sleep(1000)
            txtinforma.Text = ""
            lblinforma.Text = "Sucursales Listadas (" & CStr(db1.Rows.Count) & ")"
            Me.Refresh()
            ' pb1's Maximum equals the row count, and its Value is set to the row index after each
            ' row. For three branches, the bar reads 0, then 1, then 2, out of 3.
            pb1.Value = 0 : errort = 0
            pb1.Maximum = db1.Rows.Count
            For index = 0 To db1.Rows.Count - 1 Step 1
                ' Val returns 0 for empty or non-numeric text, so a blank lblall means all
                ' branches. Example: lblall = "4" processes only the row whose id cell has a Val
                ' of 4. The comparison is numeric, so an id cell of "04" also matches.
                If Val(Me.lblall.Text) > 0 Then
                    polina = False
                    If Val(Me.lblall.Text) = Val(db1.Item(0, index).Value) Then
                        polina = True
                    End If
                End If

                ' Codes not handled in this chain, such as 2, fall through to HacerAlgoGeneral.
                ' Because Val of empty or non-numeric text is 0, an empty lblaqui selects product
                ' creation.
                If polina = True Then
                    lblinforma.Text = "En Sucursal " & index + 1 & " de " & db1.Rows.Count
                    If Val(Me.lblaqui.Text) = 0 Then '' crear Productos en Sucursales
                        Me.lbltitulo1.Text = "Crear Productos en Sucursales"
                        ' Grid cells are Objects and are converted implicitly to the four String
                        ' parameters, in the order id, name, host, database.
                        CrearProductos(db1.Item(0, index).Value, db1.Item(1, index).Value, db1.Item(2, index).Value, db1.Item(3, index).Value)
                    ElseIf Val(Me.lblaqui.Text) = 1 Then '' editar producto en sucursales
                        Me.lbltitulo1.Text = "Editar Productos en Sucursales"
                        EditarProductos(db1.Item(0, index).Value, db1.Item(1, index).Value, db1.Item(2, index).Value, db1.Item(3, index).Value)
                    ElseIf Val(Me.lblaqui.Text) = 3 Then '' crear servicios en sucursales
                        Me.lbltitulo1.Text = "Crear Servicio en Sucursales"
                        CrearServicios(db1.Item(0, index).Value, db1.Item(1, index).Value, db1.Item(2, index).Value, db1.Item(3, index).Value)
                    ElseIf Val(Me.lblaqui.Text) = 4 Then '' editar servicios en sucursales
                        Me.lbltitulo1.Text = "Editar Servicios en Sucursales"
                        EditarServicios(db1.Item(0, index).Value, db1.Item(1, index).Value, db1.Item(2, index).Value, db1.Item(3, index).Value)
                    ElseIf Val(Me.lblaqui.Text) = 5 Then '' Verificar producto en Sucursales
                        ' The title shows lblall's id. With lblall at 0, it reads ID (0) and every
                        ' branch is checked.
                        Me.lbltitulo1.Text = "Verificar producto en Sucursal ID (" & CStr(Val(Me.lblall.Text)) & ")"
                        IntegridaddeProducto(db1.Item(0, index).Value, db1.Item(1, index).Value, db1.Item(2, index).Value, db1.Item(3, index).Value)
                    ElseIf Val(Me.lblaqui.Text) = 6 Then '' crear clientes en sucursales
                        Me.lbltitulo1.Text = "Crear Cliente en Sucursales"
                        CrearClientes(db1.Item(0, index).Value, db1.Item(1, index).Value, db1.Item(2, index).Value, db1.Item(3, index).Value)
                    Else
                        Me.lbltitulo1.Text = "Ejecutando función en Sucursales"
                        HacerAlgoGeneral(db1.Item(0, index).Value, db1.Item(1, index).Value, db1.Item(2, index).Value, db1.Item(3, index).Value)
                    End If
                End If
                ' Refresh inside the workers is the only thing repainting the log and this bar,
                ' since the loop never yields to the message pump.
                pb1.Value = index
            Next

            ' Any recorded failure keeps the form open, so the log can be read and the form closed
            ' with cmdaccept. With no failures, the form closes and disposes itself without user
            ' action.
            If errort > 0 Then
                cmdaccept.Enabled = True
            Else
                Me.Close()
                Me.Dispose()
            End If
        End If
    End Sub
    Private Sub cmdaccept_Click(sender As System.Object, e As System.EventArgs) Handles cmdaccept.Click
        ' Uses the same close-and-dispose pair as the automatic close after a pass without
        ' failures, so the instance is not reused afterwards.
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Creates the product whose code is in lblparametros in one branch database, then reads it
    ''' back to confirm. VerificarALGO_en_SUC checks for it in table productos by column pcode. The
    ''' code treats a result of 1 as found, 2 as absent, and any other value as no connection. The
    ''' insert text comes from Get_StrucForCreateProductos, and an empty string from it counts as a
    ''' failure.
    ''' </summary>
    Private Sub CrearProductos(ByVal Sid As String, ByVal Snombre As String, ByVal SmyHost As String, ByVal SMyGlobal As String)
        ' Counts how many of the branch's two coordinates equal the current central connection. It
        ' starts at 0 on every call.
        Dim errorv As Integer
        txtinforma.Text &= "Verificando Sucursal (" & Sid & ")" & vbCrLf
        txtinforma.Text &= "*** (" & Snombre & ")***" & vbCrLf
        ' The comparisons ignore case. Only when both match (errorv = 2) is the branch treated as
        ' the central database itself and skipped. Example: host LOCALHOST with database X,
        ' against Ser_localHost localhost and DBGlobal Y, gives errorv = 1, so the branch is
        ' processed.
        If SmyHost.ToUpper = Ser_localHost.ToUpper Then
            errorv = errorv + 1
        End If
        If SMyGlobal.ToUpper = DBGlobal.ToUpper Then
            errorv = errorv + 1
        End If

        If errorv = 2 Then
            txtinforma.Text &= "!!! ERROR: (Error de Direcciones Globales)!!!" & vbCrLf
            errort = errort & 1
            Exit Sub
        End If

        txtinforma.Text &= "... Vericando integridad del producto (" & Me.lblparametros.Text & ")" & vbCrLf
        Me.Refresh()
        Dim t1 As Short
        t1 = VerificarALGO_en_SUC(SmyHost, User_root, Password_root, SMyGlobal, "productos", "pcode", lblparametros.Text)
        ' A product that already exists is logged but not added to errort. A pass in which every
        ' branch already has it still closes the form automatically.
        If t1 = 1 Then
            txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") ya existe!" & vbCrLf
            txtinforma.Text &= "!!! ERROR: Producto No Creado." & vbCrLf
            Me.Refresh()
        ElseIf t1 = 2 Then ''No existe producto
            txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") No existe!" & vbCrLf
            txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
            Me.Refresh()
            Dim MyStrunserUN As String
            ' The insert statement is built from lblparametros alone; lblsentencias plays no part
            ' in product creation.
            MyStrunserUN = Get_StrucForCreateProductos(Me.lblparametros.Text)
            If MyStrunserUN = "" Then
                txtinforma.Text &= "!!! ERROR: Producto (" & lblparametros.Text & ") No Creado." & vbCrLf
                Me.Refresh()
                errort = errort + 1
            Else
                ' After a reported success, the product is read back. A second result of 2 means
                ' no row is visible after the insert and is counted as a failure. Any other value
                ' is logged as lost communication.
                If CrearVariosSuc(SmyHost, User_root, Password_root, SMyGlobal, MyStrunserUN) = True Then
                    txtinforma.Text &= "(*) Producto (" & Me.lblparametros.Text & ") Creado Satisfactoriamente." & vbCrLf
                    Me.Refresh()
                    t1 = VerificarALGO_en_SUC(SmyHost, User_root, Password_root, SMyGlobal, "productos", "pcode", lblparametros.Text)
                    If t1 = 1 Then
                        txtinforma.Text &= "(*) Producto Verificado luego de Creado (OK)." & vbCrLf
                        Me.Refresh()
                    ElseIf t1 = 2 Then
                        txtinforma.Text &= "!!! ERROR: No se pudo verificar el Producto (" & Me.lblparametros.Text & ") Creado." & vbCrLf
                        txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
                        errort = errort + 1
                        Me.Refresh()
                    Else
                        txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
                        txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
                        errort = errort + 1
                    End If
                Else
                    txtinforma.Text &= "!!! ERROR: Producto (" & lblparametros.Text & ") No Creado." & vbCrLf
                    Me.Refresh()
                    errort = errort + 1
                End If
            End If
        Else
            ' Any first-check result other than 1 or 2 is treated as the branch being unreachable.
            txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
            txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
            errort = errort + 1
        End If
        ' The separator closes this branch's block in the log, so each branch reads as its own
        ' section.
        txtinforma.Text &= "-----------------------" & vbCrLf
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Follows the same steps as CrearProductos, but for customers. Existence is checked in table
    ''' clientes by column crif, and the insert text comes from Get_StrucForCreateClientes. An
    ''' existing customer is logged without adding to errort.
    ''' </summary>
    Private Sub CrearClientes(ByVal Sid As String, ByVal Snombre As String, ByVal SmyHost As String, ByVal SMyGlobal As String)
        Dim errorv As Integer
        txtinforma.Text &= "Verificando Sucursal (" & Sid & ")" & vbCrLf
        txtinforma.Text &= "*** (" & Snombre & ")***" & vbCrLf
        If SmyHost.ToUpper = Ser_localHost.ToUpper Then
            errorv = errorv + 1
        End If
        If SMyGlobal.ToUpper = DBGlobal.ToUpper Then
            errorv = errorv + 1
        End If

        If errorv = 2 Then
            txtinforma.Text &= "!!! ERROR: (Error de Direcciones Globales)!!!" & vbCrLf
            errort = errort & 1
            Exit Sub
        End If

        txtinforma.Text &= "... Vericando integridad del Cliente (" & Me.lblparametros.Text & ")" & vbCrLf
        Me.Refresh()
        Dim t1 As Short
        t1 = VerificarALGO_en_SUC(SmyHost, User_root, Password_root, SMyGlobal, "clientes", "crif", lblparametros.Text)
        If t1 = 1 Then
            txtinforma.Text &= "-¡El Cliente (" & Me.lblparametros.Text & ") ya existe!" & vbCrLf
            txtinforma.Text &= "!!! ERROR: Producto No Creado." & vbCrLf
            Me.Refresh()
        ElseIf t1 = 2 Then ''No existe cliente
            txtinforma.Text &= "-¡El Cliente (" & Me.lblparametros.Text & ") No existe!" & vbCrLf
            txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
            Me.Refresh()
            Dim MyStrunserUN As String
            MyStrunserUN = Get_StrucForCreateClientes(Me.lblparametros.Text)
            ' An empty generated statement stops this branch before anything is sent to it and
            ' counts as one failure.
            If MyStrunserUN = "" Then
                txtinforma.Text &= "!!! ERROR: Cliente (" & lblparametros.Text & ") No Creado." & vbCrLf
                Me.Refresh()
                errort = errort + 1
            Else
                If CrearVariosSuc(SmyHost, User_root, Password_root, SMyGlobal, MyStrunserUN) = True Then
                    txtinforma.Text &= "(*) Cliente (" & Me.lblparametros.Text & ") Creado Satisfactoriamente." & vbCrLf
                    Me.Refresh()
                    ' The read-back uses the same table, column and code as the first check, so it
                    ' confirms exactly the row that was just inserted.
                    t1 = VerificarALGO_en_SUC(SmyHost, User_root, Password_root, SMyGlobal, "clientes", "crif", lblparametros.Text)
                    If t1 = 1 Then
                        txtinforma.Text &= "(*) Cliente Verificado luego de Creado (OK)." & vbCrLf
                        Me.Refresh()
                    ElseIf t1 = 2 Then
                        txtinforma.Text &= "!!! ERROR: No se pudo verificar el Cliente (" & Me.lblparametros.Text & ") Creado." & vbCrLf
                        txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
                        errort = errort + 1
                        Me.Refresh()
                    Else
                        txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
                        txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
                        errort = errort + 1
                    End If
                Else
                    txtinforma.Text &= "!!! ERROR: Cliente (" & lblparametros.Text & ") No Creado." & vbCrLf
                    Me.Refresh()
                    errort = errort + 1
                End If
            End If
        Else
            txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
            txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
            errort = errort + 1
        End If
        txtinforma.Text &= "-----------------------" & vbCrLf
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Applies the SQL in lblsentencias to the product in one branch. If the product is absent
    ''' there, it is first created from Get_StrucForCreateProductos, and the edit runs only after
    ''' that creation reports success.
    ''' </summary>
    Private Sub EditarProductos(ByVal Sid As String, ByVal Snombre As String, ByVal SmyHost As String, ByVal SMyGlobal As String)
        Dim errorv As Integer
        txtinforma.Text &= "Verificando Sucursal (" & Sid & ")" & vbCrLf
        txtinforma.Text &= "*** (" & Snombre & ")***" & vbCrLf
        If SmyHost.ToUpper = Ser_localHost.ToUpper Then
            errorv = errorv + 1
        End If
        If SMyGlobal.ToUpper = DBGlobal.ToUpper Then
            errorv = errorv + 1
        End If

        If errorv = 2 Then
            txtinforma.Text &= "!!! ERROR: (Error de Direcciones Globales)!!!" & vbCrLf
            errort = errort & 1
            Exit Sub
        End If
        txtinforma.Text &= "... Vericando integridad del producto (" & Me.lblparametros.Text & ")" & vbCrLf
        Me.Refresh()
        Dim t1 As Short
        t1 = VerificarALGO_en_SUC(SmyHost, User_root, Password_root, SMyGlobal, "productos", "pcode", lblparametros.Text)
        If t1 = 1 Then
            txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") si existe!" & vbCrLf
            txtinforma.Text &= "... Intentando Editarlo" & vbCrLf
            Me.Refresh()
            ' CrearVariosSuc's Boolean is the only success signal for the edit; unlike the create
            ' paths, no read-back follows.
            If CrearVariosSuc(SmyHost, User_root, Password_root, SMyGlobal, lblsentencias.Text) = True Then
                txtinforma.Text &= "(*) Producto (" & Me.lblparametros.Text & ") Editado Satisfactoriamente." & vbCrLf
                Me.Refresh()
            Else
                txtinforma.Text &= "!!! ERROR: Producto (" & Me.lblparametros.Text & ") No Editado" & vbCrLf
                Me.Refresh()
                errort = errort + 1
            End If
        ElseIf t1 = 2 Then ''No existe producto
            txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") No existe!" & vbCrLf
            txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
            Dim MyStrunserUN As String
            MyStrunserUN = Get_StrucForCreateProductos(Me.lblparametros.Text)
            ' An empty generated statement means the product cannot be built for the branch, so
            ' neither the creation nor the edit is attempted.
            If MyStrunserUN = "" Then
                txtinforma.Text &= "!!! ERROR: Producto No existente." & vbCrLf
                Me.Refresh()
                errort = errort + 1
            Else
                If CrearVariosSuc(SmyHost, User_root, Password_root, SMyGlobal, MyStrunserUN) = True Then
                    ' The creation and the edit are two separate calls, in that order. If the
                    ' creation succeeds and the edit fails, the new product stays in the branch
                    ' unedited and errort grows by one.
                    If CrearVariosSuc(SmyHost, User_root, Password_root, SMyGlobal, lblsentencias.Text) = True Then
                        txtinforma.Text &= "(*) Producto (" & Me.lblparametros.Text & ") Editado Satisfactoriamente." & vbCrLf
                        Me.Refresh()
                    Else
                        txtinforma.Text &= "!!! ERROR: Producto (" & Me.lblparametros.Text & ") No Editado" & vbCrLf
                        Me.Refresh()
                        errort = errort + 1
                    End If
                Else
                    txtinforma.Text &= "!!! ERROR: Producto No existente." & vbCrLf
                    Me.Refresh()
                    errort = errort + 1
                End If
            End If
        Else
            txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
            txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
            errort = errort + 1
        End If
        txtinforma.Text &= "-----------------------" & vbCrLf
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Makes sure the product in lblparametros exists in the branch, creating it when absent. It
    ''' reports success by writing 1 into Traslados.lbltrass1.
    ''' </summary>
    Private Sub IntegridaddeProducto(ByVal Sid As String, ByVal Snombre As String, ByVal SmyHost As String, ByVal SMyGlobal As String)
        Dim errorv As Integer
        txtinforma.Text &= "Verificando Sucursal (" & Sid & ")" & vbCrLf
        txtinforma.Text &= "*** (" & Snombre & ")***" & vbCrLf
        If SmyHost.ToUpper = Ser_localHost.ToUpper Then
            errorv = errorv + 1
        End If
        If SMyGlobal.ToUpper = DBGlobal.ToUpper Then
            errorv = errorv + 1
        End If

        If errorv = 2 Then
            txtinforma.Text &= "!!! ERROR: (Error de Direcciones Globales)!!!" & vbCrLf
            errort = errort & 1
            Exit Sub
        End If
        txtinforma.Text &= "... Vericando integridad del producto (" & Me.lblparametros.Text & ")" & vbCrLf
        Me.Refresh()
        Dim t1 As Short
        t1 = VerificarALGO_en_SUC(SmyHost, User_root, Password_root, SMyGlobal, "productos", "pcode", lblparametros.Text)
        If t1 = 1 Then
            txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") si existe!" & vbCrLf
            txtinforma.Text &= "... Consulta Perfecta" & vbCrLf
            ' The Integer 1 is converted to the text "1". Only the success paths write this label;
            ' failures leave it unchanged.
            Traslados.lbltrass1.Text = 1
            Me.Refresh()
        ElseIf t1 = 2 Then ''No existe producto
            txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") No existe!" & vbCrLf
            txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
            Me.Refresh()
            Dim MyStrunserUN As String
            ' Creation uses the same generated statement as CrearProductos, so both paths insert
            ' the same structure.
            MyStrunserUN = Get_StrucForCreateProductos(Me.lblparametros.Text)
            If MyStrunserUN = "" Then
                txtinforma.Text &= "!!! ERROR: Producto (" & lblparametros.Text & ") No Creado." & vbCrLf
                Me.Refresh()
                errort = errort + 1
            Else
                If CrearVariosSuc(SmyHost, User_root, Password_root, SMyGlobal, MyStrunserUN) = True Then
                    txtinforma.Text &= "(*) Producto (" & Me.lblparametros.Text & ") Creado Satisfactoriamente." & vbCrLf
                    Me.Refresh()
                    ' The read-back decides whether the success marker is written. A creation
                    ' reported as successful, but not found afterwards, leaves Traslados untouched
                    ' and counts as a failure.
                    t1 = VerificarALGO_en_SUC(SmyHost, User_root, Password_root, SMyGlobal, "productos", "pcode", lblparametros.Text)
                    If t1 = 1 Then
                        txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") si existe!" & vbCrLf
                        txtinforma.Text &= "... Consulta Perfecta" & vbCrLf
                        Traslados.lbltrass1.Text = 1
                        Me.Refresh()
                    ElseIf t1 = 2 Then
                        txtinforma.Text &= "!!! ERROR: No se pudo verificar el Producto (" & Me.lblparametros.Text & ") Creado." & vbCrLf
                        txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
                        errort = errort + 1
                        Me.Refresh()
                    Else
                        txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
                        txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
                        errort = errort + 1
                    End If
                Else
                    txtinforma.Text &= "!!! ERROR: Producto (" & lblparametros.Text & ") No Creado." & vbCrLf
                    Me.Refresh()
                    errort = errort + 1
                End If
            End If
        Else
            txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
            txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
            errort = errort + 1
        End If
        txtinforma.Text &= "-----------------------" & vbCrLf
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Creates a service in one branch, checking table servicios by column scode. Unlike the
    ''' product and customer paths, the insert text is taken directly from lblsentencias rather than
    ''' generated.
    ''' </summary>
    Private Sub CrearServicios(ByVal Sid As String, ByVal Snombre As String, ByVal SmyHost As String, ByVal SMyGlobal As String)
        Dim errorv As Integer
        txtinforma.Text &= "Verificando Sucursal (" & Sid & ")" & vbCrLf
        txtinforma.Text &= "*** (" & Snombre & ")***" & vbCrLf
        If SmyHost.ToUpper = Ser_localHost.ToUpper Then
            errorv = errorv + 1
        End If
        If SMyGlobal.ToUpper = DBGlobal.ToUpper Then
            errorv = errorv + 1
        End If

        If errorv = 2 Then
            txtinforma.Text &= "!!! ERROR: (Error de Direcciones Globales)!!!" & vbCrLf
            errort = errort & 1
            Exit Sub
        End If
        txtinforma.Text &= "... Vericando integridad del producto (" & Me.lblparametros.Text & ")" & vbCrLf
        Me.Refresh()
        Dim t1 As Short
        ' The existence check uses the same code in lblparametros that lblsentencias is expected
        ' to insert. A mismatch between the two shows up in the read-back below.
        t1 = VerificarALGO_en_SUC(SmyHost, User_root, Password_root, SMyGlobal, "servicios", "scode", lblparametros.Text)
        If t1 = 1 Then
            txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") ya existe!" & vbCrLf
            txtinforma.Text &= "!!! ERROR: Producto No Creado." & vbCrLf
            Me.Refresh()
        ElseIf t1 = 2 Then ''No existe producto
            txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") No existe!" & vbCrLf
            txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
            Me.Refresh()
            If CrearVariosSuc(SmyHost, User_root, Password_root, SMyGlobal, lblsentencias.Text) = True Then
                txtinforma.Text &= "(*) Producto (" & Me.lblparametros.Text & ") Creado Satisfactoriamente." & vbCrLf
                Me.Refresh()
                ' The read-back after creation only logs its outcome. Neither a 2 nor a lost
                ' connection here adds to errort, so only a failed CrearVariosSuc counts.
                t1 = VerificarALGO_en_SUC(SmyHost, User_root, Password_root, SMyGlobal, "servicios", "scode", lblparametros.Text)
                If t1 = 1 Then
                    txtinforma.Text &= "(*) Producto Verificado luego de Creado (OK)." & vbCrLf
                    Me.Refresh()
                ElseIf t1 = 2 Then
                    txtinforma.Text &= "!!! ERROR: No se pudo verificar el Producto (" & Me.lblparametros.Text & ") Creado." & vbCrLf
                    txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
                    Me.Refresh()
                Else
                    txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
                    txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
                End If
            Else
                txtinforma.Text &= "!!! ERROR: Producto (" & lblparametros.Text & ") No Creado." & vbCrLf
                Me.Refresh()
                errort = errort + 1
            End If
        Else
            ' Unreachable branch: logged and added to errort.
            txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
            txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
            errort = errort + 1
        End If
        txtinforma.Text &= "-----------------------" & vbCrLf
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Runs lblsentencias against a service only when that service already exists in the branch. An
    ''' absent service is counted as a failure and is not created.
    ''' </summary>
    Private Sub EditarServicios(ByVal Sid As String, ByVal Snombre As String, ByVal SmyHost As String, ByVal SMyGlobal As String)
        Dim errorv As Integer
        Dim existeProducto As Boolean
        txtinforma.Text &= "Verificando Sucursal (" & Sid & ")" & vbCrLf
        txtinforma.Text &= "*** (" & Snombre & ")***" & vbCrLf
        If SmyHost.ToUpper = Ser_localHost.ToUpper Then
            errorv = errorv + 1
        End If
        If SMyGlobal.ToUpper = DBGlobal.ToUpper Then
            errorv = errorv + 1
        End If

        If errorv = 2 Then
            txtinforma.Text &= "!!! ERROR: (Error de Direcciones Globales)!!!" & vbCrLf
            errort = errort & 1
            Exit Sub
        End If
        txtinforma.Text &= "... Vericando integridad del producto (" & Me.lblparametros.Text & ")" & vbCrLf
        Me.Refresh()
        Dim t1 As Short
        ' The check goes to table servicios by column scode, the same lookup CrearServicios uses,
        ' so both workers agree on what counts as an existing service.
        t1 = VerificarALGO_en_SUC(SmyHost, User_root, Password_root, SMyGlobal, "servicios", "scode", lblparametros.Text)
        existeProducto = False
        If t1 = 1 Then
            txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") si existe!" & vbCrLf
            txtinforma.Text &= "!!! ERROR: Producto No existente." & vbCrLf
            Me.Refresh()
            If CrearVariosSuc(SmyHost, User_root, Password_root, SMyGlobal, lblsentencias.Text) = True Then
                txtinforma.Text &= "(*) Producto (" & Me.lblparametros.Text & ") Editado Satisfactoriamente." & vbCrLf
                Me.Refresh()
            Else
                txtinforma.Text &= "!!! ERROR: Producto (" & Me.lblparametros.Text & ") No Editado" & vbCrLf
                Me.Refresh()
                errort = errort + 1
            End If
        ElseIf t1 = 2 Then ''No existe producto
            txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") No existe!" & vbCrLf
            txtinforma.Text &= "!!! ERROR: Producto No existente." & vbCrLf
            Me.Refresh()
            ' Unlike EditarProductos, there is no creation fallback here, so one missing service
            ' adds one to errort and keeps the form open at the end.
            errort = errort + 1
        Else
            txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
            txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
            errort = errort + 1
        End If
        txtinforma.Text &= "-----------------------" & vbCrLf
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Runs the SQL in lblsentencias on the branch with no existence check; lblparametros appears
    ''' only in the log text. Success is whatever CrearVariosSuc reports.
    ''' </summary>
    Private Sub HacerAlgoGeneral(ByVal Sid As String, ByVal Snombre As String, ByVal SmyHost As String, ByVal SMyGlobal As String)
        Dim errorv As Integer
        txtinforma.Text &= "Verificando Sucursal (" & Sid & ")" & vbCrLf
        txtinforma.Text &= "*** (" & Snombre & ")***" & vbCrLf
        If SmyHost.ToUpper = Ser_localHost.ToUpper Then
            errorv = errorv + 1
        End If
        If SMyGlobal.ToUpper = DBGlobal.ToUpper Then
            errorv = errorv + 1
        End If

        If errorv = 2 Then
            txtinforma.Text &= "!!! ERROR: (Error de Direcciones Globales)!!!" & vbCrLf
            errort = errort & 1
            Exit Sub
        End If
        ' The same statement text is sent unchanged to every branch that passes the gate, so it
        ' must not depend on per-branch values.
        If CrearVariosSuc(SmyHost, User_root, Password_root, SMyGlobal, lblsentencias.Text) = True Then
            txtinforma.Text &= "(*) Comando ejecutado sobre (" & lblparametros.Text & ") Satisfactoriamente." & vbCrLf
            Me.Refresh()
        Else
            txtinforma.Text &= "!!! ERROR: Comando sobre (" & lblparametros.Text & ") No ejecutado" & vbCrLf
            Me.Refresh()
            errort = errort + 1
        End If
        txtinforma.Text &= "-----------------------" & vbCrLf
        Me.Refresh()
    End Sub
End Class
