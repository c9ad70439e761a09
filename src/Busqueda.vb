Public Class Busqueda
    ''' <summary>
    ''' Width the file holds for the cost column, kept while the Tag hides it.
    ''' </summary>
    Dim anchoCosto As Integer = 100

    ''' <summary>
    ''' Product search. lblllamada names the caller and decides where the chosen product goes
    ''' (Agregar, Enter or double-click): into the caller's search box and its own lookup, into its
    ''' grid, or into the label the caller reads after the dialog. "General" adds it to the sale
    ''' (main's "General" only browses, its Agregar off). A Tag of
    ''' "28" comes from the stock screens and shows the cost column. Column widths (0 hides a column)
    ''' and the search criterion are kept in B1S1LI.DAT, which ConfBusqueda edits.
    ''' </summary>
    Private Sub Busqueda_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If cmbcriterio.Text = "" Then cmbcriterio.Text = "Descripción"
        Local_inicia()
        Me.Text = "Búsqueda de Productos - " & lblllamada.Text
        BuscarProductos(TextBox1.Text)
    End Sub

    Private Sub Busqueda_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        TextBox1.Focus()
    End Sub

    Private Sub Busqueda_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Local_Cierra()
    End Sub

    ''' <summary>
    ''' Reads B1S1LI.DAT: one ".*width" line per column of db1 in order (0 hides it) and the
    ''' trailer "#|" + 1 + criterion when a criterion was kept. A missing file leaves every column
    ''' shown except DspEr.
    ''' </summary>
    Public Sub Local_inicia()
        Dim i As Integer = 0
        Try
            If My.Computer.FileSystem.FileExists(RLocaL + "B1S1LI.DAT") Then
                FileOpen(1, RLocaL + "B1S1LI.DAT", OpenMode.Input)
                Do While Not EOF(1)
                    Dim Linea As String = LineInput(1)
                    If Microsoft.VisualBasic.Left(Linea, 2) = "#|" Then
                        If Val(Mid(Linea, 3, 1)) = 1 And Mid(Linea, 4) <> "" Then cmbcriterio.Text = Mid(Linea, 4)
                    ElseIf i < db1.Columns.Count Then
                        Dim ancho As Integer = Val(Replace(Linea, ".*", ""))
                        db1.Columns(i).Visible = ancho > 0
                        If i = 5 Then anchoCosto = ancho
                        If ancho > 0 Then db1.Columns(i).Width = ancho
                        i = i + 1
                    End If
                Loop
                FileClose(1)
            Else
                db1.Columns(8).Visible = False
            End If
        Catch ex As Exception
        Finally
            FileClose(1)
        End Try
        If CStr(Me.Tag) <> "28" Then db1.Columns(5).Visible = False
    End Sub

    Private Sub Local_Cierra()
        Try
            FileOpen(1, RLocaL + "B1S1LI.DAT", OpenMode.Output)
            For i As Integer = 0 To db1.Columns.Count - 1
                ' The cost column hidden by the Tag keeps the width the file had for it.
                If i = 5 And CStr(Me.Tag) <> "28" Then
                    PrintLine(1, ".*" + CStr(anchoCosto))
                ElseIf db1.Columns(i).Visible Then
                    PrintLine(1, ".*" + CStr(db1.Columns(i).Width))
                Else
                    PrintLine(1, ".*0")
                End If
            Next
            PrintLine(1, "#|1" + cmbcriterio.Text)
        Catch ex As Exception
        Finally
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the products whose description, code or department (cmbcriterio) contains the text.
    ''' </summary>
    Friend Function BuscarProductos(ByVal bfind As String) As Boolean
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return False
        Dim campo As String = "pdescribe"
        If cmbcriterio.Text = "Código" Then campo = "pcode"
        If cmbcriterio.Text = "Departamento" Then campo = "pdepartamento"
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select pcode, pdescribe, pdepartamento, pventa1, pmoneydif, pexiste, pdeposito1, pdeposito2, pdeposito3, pcosto, pmedida, piva " & _
                                "FROM productos where " & campo & " like @bfind order by pdescribe asc;"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bfind", "%" & Trim(bfind) & "%")
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            myCommand.Parameters.Clear()
            db1.Rows.Clear()
            For i As Integer = 0 To myData.Rows.Count - 1
                Dim r As DataRow = myData.Rows(i)
                Dim precio As Double = PriceInDifMoneyUP(Num(r("pventa1")), Val(r("pmoneydif").ToString))
                Dim existe As Double = Num(r("pexiste"))
                Dim total As Double = existe + Num(r("pdeposito1")) + Num(r("pdeposito2")) + Num(r("pdeposito3"))
                db1.Rows.Add(r("pcode").ToString, r("pdescribe").ToString, r("pdepartamento").ToString, My_Formati(precio, decTot, 0), _
                             Math.Round(existe, 3), My_Formati(Num(r("pcosto")), decTot, 0), r("pmedida").ToString, _
                             r("piva").ToString, Math.Round(total, 3))
            Next
            lblresponde.Text = "Productos (" & db1.Rows.Count & ")"
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            myCommand.Parameters.Clear()
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Hands the product of row fila to the caller named in lblllamada. Returns True when the
    ''' caller takes one product at a time, so the search closes; callers that collect a list keep
    ''' it open.
    ''' </summary>
    Friend Function EnviarProducto(ByVal fila As Integer) As Boolean
        Dim code As String = db1.Item(0, fila).Value
        Dim describe As String = db1.Item(1, fila).Value
        Dim depa As String = db1.Item(2, fila).Value
        Dim precio As String = db1.Item(3, fila).Value
        Select Case lblllamada.Text
            Case "Inventario"
                invent.txtsearch.Text = code
                invent.FindProduct(code)
                invent.BringToFront()
            Case "Compras"
                compras.txtsearch.Text = code
                compras.Buscar_producto_enCompras(code)
            Case "Ajuste por Listado"
                ' AjLista finds the code in its list when Enter is pressed in its search box.
                AjLista.txtsearch.Text = code
                For i As Integer = 0 To AjLista.db1.Rows.Count - 1
                    If UCase(AjLista.db1.Item(0, i).Value) = UCase(code) Then AjLista.db1.CurrentCell = AjLista.db1.Item(0, i) : Exit For
                Next
                AjLista.BringToFront()
                AjLista.txtsearch.Focus()
            Case "Balanzas"
                BalStreCon.BuscarSoloElKG(code)
                lblresponde.Text = "Agregado: " & describe
                Return False
            Case "Etiquetas"
                etiquet.txtcode.Text = code
                etiquet.txtdescribe.Text = describe
                etiquet.txtprecio.Text = precio
                etiquet.cmbiva.Text = db1.Item(7, fila).Value
                etiquet.txtcant.Text = nucant.Value
                etiquet.BringToFront()
                etiquet.txtcant.Focus()
            Case "HTablas"
                Htabla.lbltablecontrol.Tag = code
                Htabla.lbltablecontrol.Text = describe
            Case "Tablas A"
                ventas.lbltablecontrolA.Tag = code
                ventas.lbltablecontrolA.Text = describe
            Case "Tablas B"
                ventas.lbltablecontrolB.Tag = code
                ventas.lbltablecontrolB.Text = describe
            Case "Orden"
                Dim ivax As Double = IVA1
                Select Case db1.Item(7, fila).Value
                    Case "IVA2" : ivax = IVA2
                    Case "IVA3" : ivax = IVA3
                    Case "IVA4" : ivax = IVA4
                    Case "EXENTO" : ivax = 0
                End Select
                orden.db1.Rows.Add(nucant.Value, code, describe, ivax, db1.Item(5, fila).Value)
                orden.SumaOrden()
                orden.inicarOrden()
                lblresponde.Text = "Agregado: " & describe
                Return False
            Case "Pantalla"
                pantalla.db1.Rows.Add(code, describe, precio, depa)
                lblresponde.Text = "Agregado: " & describe
                Return False
            Case "Presupuestos"
                Presupuestos.txtsearch.Text = code
                If Presupuestos.BuscarPorProductos(code) Then Presupuestos.txtprecio.Focus()
            Case "Scrip"
                sripfile.db1.Rows.Add(code, describe, depa, precio, db1.Item(4, fila).Value, False)
                sripfile.iNFORMAR(describe)
                lblresponde.Text = "Agregado: " & describe
                Return False
            Case "Autoconsumo"
                Traslados.t1.Text = code
                Traslados.Find_Ajuste(code, False)
            Case "Traslados"
                Traslados.te1.Text = code
                Traslados.Find_Ajuste(code, True)
            Case "General"
                ventas.txtsearch.Text = code
                If ventas.BuscaporinVentas(code) Then ventas.txtcant.Text = nucant.Value : ventas.EmuleTxtCant()
            Case Else
                Return False
        End Select
        Return True
    End Function

    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        If db1.Rows.Count = 0 Or db1.CurrentRow Is Nothing Then Exit Sub
        If EnviarProducto(db1.CurrentRow.Index) Then
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub btnconf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnconf.Click
        ' ConfBusqueda reads the columns of this grid and calls Local_inicia when it stores.
        Local_Cierra()
        ConfBusqueda.ShowDialog()
    End Sub

    Private Sub btnsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        BuscarProductos(TextBox1.Text)
    End Sub

    Private Sub cmbcriterio_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcriterio.SelectedIndexChanged
        If Me.Visible Then BuscarProductos(TextBox1.Text)
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = ControlChars.Cr And db1.Rows.Count > 0 Then db1.Focus()
    End Sub

    Private Sub db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.DoubleClick
        If btnadd.Enabled Then BeginInvoke(New MethodInvoker(AddressOf btnadd.PerformClick))
    End Sub

    Private Sub db1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            If btnadd.Enabled Then btnadd.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' A number read from the database or typed in the local format; empty or NULL gives 0.
    ''' </summary>
    Private Function Num(ByVal valor As Object) As Double
        If IsDBNull(valor) OrElse Not IsNumeric(valor) Then Return 0
        Return CDbl(valor)
    End Function
End Class
