Partial Public Class ImportarBasetxt
    Inherits System.Windows.Forms.Form

    Private Sub ImportarBasetxt_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Nothing else works until the kind of data is chosen in Archivo.
        ArchivoToolStripMenuItem.ShowDropDown()
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem.Click, ToolStripButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clientes, Productos, Proveedores: what the file holds. Products take the thirteen columns
    ''' that REVISAR checks; customers and suppliers the four of REVISAR2 (RIF, name, address,
    ''' telephone). Each box tells how its column is taken.
    ''' </summary>
    Private Sub ClientesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ClientesToolStripMenuItem.Click, ProductosToolStripMenuItem.Click, ProveedoresToolStripMenuItem.Click
        Dim titulos() As String = {"R.I.F. / C.I.", "Nombre o Razón Social", "Dirección", "Teléfono"}
        Dim opciones() As String = {"Columna actual", "Columna actual", "Columna actual|No incluir", "Columna actual|No incluir"}
        If sender Is ProductosToolStripMenuItem Then
            titulos = {"Codigo", "Descripción", "Precio Costo Full", "Precio de Venta", "Existencia", "Departamento", "Impuestos", "Tipo de Unidad", "Proveedor", "Precio Venta 2", "Deposito 1", "Costo Factura", "Moneda"}
            opciones = {"Columna actual|crear numerico|crear alfanumerico", "Columna actual", "Columna actual", "Columna actual|Columna + iva|Columna - iva|No incluir", "Columna actual|No incluir", "Columna actual|No incluir",
                        "Columna actual|IVA1|IVA2|IVA3|(E)", "Columna actual|UNI|LIT|MTS|KG", "Columna actual|No incluir", "Columna actual|Columna + iva|Columna - iva|No incluir", "Columna actual|No incluir", "Columna actual|No incluir", "No incluir"}
        End If
        Dim grupos() As GroupBox = {G1, g2, g3, g4, g5, g6, g7, g8, g9, g10, g11, g12, g13}
        For i As Integer = 0 To 12
            grupos(i).Visible = i < titulos.Length
            If i >= titulos.Length Then Continue For
            grupos(i).Text = titulos(i)
            Cajas(i).Items.Clear()
            Cajas(i).Items.AddRange(Split(opciones(i), "|"))
            Cajas(i).Text = Split(opciones(i), "|")(0)
        Next
        lblselecciona.Text = Replace(CType(sender, ToolStripMenuItem).Text, "&", "")
        dbi1.Rows.Clear()
        db2.Rows.Clear()
        lblstatus.Text = "Esperando Archivo"
        btnrevisar.Enabled = False
        btninicia.Enabled = False
        btnsave.Enabled = False
        ty1.Enabled = True
        button2.Enabled = True
    End Sub

    Private Function Cajas(ByVal i As Integer) As ComboBox
        Return {c1, c2, c3, c4, c5, c6, c7, c8, c9, c10, c11, c12, c13}(i)
    End Function

    Private Sub button2_Click(sender As System.Object, e As System.EventArgs) Handles button2.Click
        Dim abrir As New OpenFileDialog With {.Title = "Importar " & lblselecciona.Text, .Filter = "Archivo de Texto (*.txt)|*.txt|Todos los Archivos (*.*)|*.*"}
        If abrir.ShowDialog() = DialogResult.OK Then CargarArchivo(abrir.FileName)
    End Sub

    ''' <summary>
    ''' Abrir: one record a line, its columns separated by tabs as the program's own lists export
    ''' them; missing columns stay empty.
    ''' </summary>
    Friend Function CargarArchivo(ByVal archivo As String) As Boolean
        Dim columnas As Integer = If(lblselecciona.Text = "Productos", 13, 4)
        dbi1.Columns.Clear()
        db2.Columns.Clear()
        db2.Columns.Add("c0", "Error")
        For i As Integer = 1 To 14
            If i <= columnas Then dbi1.Columns.Add("c" & i, "Columna " & i)
            db2.Columns.Add("c" & i, "Columna " & i)
        Next
        Try
            For Each linea As String In IO.File.ReadAllLines(archivo)
                If Trim(linea) = "" Then Continue For
                Dim campos() As String = Split(linea, vbTab)
                ReDim Preserve campos(columnas - 1)
                dbi1.Rows.Add(campos)
            Next
        Catch ex As Exception
            MsgBox("¡No se pudo leer el archivo!" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Importar")
            Return False
        End Try
        lblruta.Text = archivo
        lbltotalf.Text = dbi1.Rows.Count
        lbltotalfilas.Text = dbi1.Rows.Count
        Pb1.Maximum = Math.Max(dbi1.Rows.Count, 1)
        lblstatus.Text = "Por Revisar"
        btnrevisar.Enabled = True
        btninicia.Enabled = False
        Return True
    End Function

    Private Sub btnrevisar_Click(sender As System.Object, e As System.EventArgs) Handles btnrevisar.Click
        If dbi1.Rows.Count = 0 Then Exit Sub
        If lblselecciona.Text <> "Productos" Then REVISAR2() : Exit Sub
        If REVISAR() Then
            MsgBox("Exito al revisar listado " & dbi1.Rows.Count & " de " & dbi1.Rows.Count, MsgBoxStyle.Information, "Productos")
        Else
            TabControl1.SelectTab(1)
            MsgBox("¡Surgieron algunos errores en la revisión!" & vbNewLine & "Filas con errores: " & db2.Rows.Count, MsgBoxStyle.Critical, "Ver lista de errores")
        End If
    End Sub

    ''' <summary>
    ''' Iniciar: creates every reviewed row whose code or RIF does not exist yet; the others are
    ''' listed in db2 and painted red.
    ''' </summary>
    Private Sub btninicia_Click(sender As System.Object, e As System.EventArgs) Handles btninicia.Click
        If MsgBox("¿Desea importar " & dbi1.Rows.Count & " registros de " & lblselecciona.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Importar") <> MsgBoxResult.Yes Then Exit Sub
        Dim creados As Integer = ImportarFilas()
        MsgBox(creados & " de " & dbi1.Rows.Count & " registros importados", MsgBoxStyle.Information, "Importar " & lblselecciona.Text)
    End Sub

    Friend Function ImportarFilas() As Integer
        Dim creados As Integer
        db2.Rows.Clear()
        For i As Integer = 0 To dbi1.Rows.Count - 1
            If ImportarFila(i) > 0 Then
                creados += 1
            Else
                db2.Rows.Add("Ya existe o no se pudo crear", dbi1.Item(0, i).Value, dbi1.Item(1, i).Value)
                ColorearLineas(dbi1, i, Color.Red)
            End If
            Pb1.Value = i
        Next
        Pb1.Value = 0
        lblstatus.Text = "Importado"
        btninicia.Enabled = False
        Return creados
    End Function

    Private Function ImportarFila(ByVal i As Integer) As Integer
        If lblselecciona.Text = "Clientes" Then Return EjecutarSql("INSERT INTO clientes (crif, cnombre, cdireccion, ctelefono, cestado) SELECT @p0, @p1, @p2, @p3, 1 FROM DUAL WHERE NOT EXISTS (SELECT crif FROM clientes WHERE crif = @p0);", UCase(Campo(i, 0)), UCase(Campo(i, 1)), Campo(i, 2), Campo(i, 3))
        If lblselecciona.Text = "Proveedores" Then Return EjecutarSql("INSERT INTO proveedores (srif, snombre, sdireccion, stelefono) SELECT @p0, @p1, @p2, @p3 FROM DUAL WHERE NOT EXISTS (SELECT srif FROM proveedores WHERE srif = @p0);", Replace(UCase(Campo(i, 0)), "-", ""), UCase(Campo(i, 1)), Campo(i, 2), Campo(i, 3))
        Dim iva As String = UCase(Replace(Campo(i, 6), " ", ""))
        If iva = "(E)" Then iva = "EXENTO"
        Dim unidad As String = UCase(Campo(i, 7))
        If Array.IndexOf({"UNI", "LIT", "MTS", "KG"}, unidad) < 0 Then unidad = "UNI"
        ' The stock counts as the initial inventory, as the start of a month counts it.
        Return EjecutarSql("INSERT INTO productos (pcode, pdescribe, pcosto, pventa1, pexiste, pdepartamento, piva, pmedida, pproveedor, pventa2, pdeposito1, pcostoreal, pinventarioinicial, pcostoinventi, pcostoxuniini, pcostosalen) " &
                           "SELECT @p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p4 + @p10, (@p4 + @p10) * @p2, @p2, @p2 FROM DUAL WHERE NOT EXISTS (SELECT pcode FROM productos WHERE pcode = @p0);",
                           UCase(Campo(i, 0)), Campo(i, 1), Numero(Campo(i, 2)), Precio(i, 3, iva), Numero(Campo(i, 4)), UCase(Campo(i, 5)), iva, unidad, Campo(i, 8), Precio(i, 9, iva), Numero(Campo(i, 10)), Numero(Campo(i, 11)))
    End Function

    ''' <summary>
    ''' The value of column col in row fila, taken as its box says: the cell, nothing, a code made
    ''' from the row (as REVISAR makes it, the letters from the description) or the text chosen.
    ''' </summary>
    Private Function Campo(ByVal fila As Integer, ByVal col As Integer) As String
        Select Case Cajas(col).Text
            Case "Columna actual", "Columna + iva", "Columna - iva" : Return Trim(dbi1.Item(col, fila).Value & "")
            Case "No incluir" : Return ""
            Case "crear numerico" : Return CStr(fila)
            Case "crear alfanumerico" : Return Microsoft.VisualBasic.Left(Trim(dbi1.Item(1, fila).Value & ""), 4) & fila
            Case Else : Return Cajas(col).Text
        End Select
    End Function

    ''' <summary>
    ''' A sale price with the tax added or taken out as REVISAR works it.
    ''' </summary>
    Private Function Precio(ByVal fila As Integer, ByVal col As Integer, ByVal iva As String) As Double
        Dim p As Double = Numero(Campo(fila, col))
        Dim factor As Double = Val("1." & Replace(Replace(Format(If(iva = "IVA1", Iva1, If(iva = "IVA2", Iva2, If(iva = "IVA3", Iva3, 0))), "00.00"), ",", ""), ".", ""))
        If Cajas(col).Text = "Columna + iva" Then p *= factor
        If Cajas(col).Text = "Columna - iva" Then p /= factor
        Return Math.Round(p, decRen)
    End Function

    Private Function Numero(ByVal texto As String) As Double
        If IsNumeric(texto) Then Return CDbl(texto)
        Return 0
    End Function

    Private Sub dbi1_Click(sender As Object, e As System.EventArgs) Handles dbi1.Click, dbi1.KeyUp
        If dbi1.CurrentRow IsNot Nothing Then slrow = dbi1.CurrentRow.Index
    End Sub

    Private Sub dbi1_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dbi1.RowsRemoved
        ' A list with rows taken out is reviewed again before it is imported.
        lbltotalfilas.Text = dbi1.Rows.Count
        btninicia.Enabled = False
    End Sub

    ''' <summary>
    ''' Reemplazar: in column cmbcol (Columna 1, 2...), the text of Buscar becomes the text of
    ''' Reemplazar; the list is then reviewed again.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Dim col As Integer = Val(cmbcol.Text) - 1
        If col < 0 Or col >= dbi1.Columns.Count Or ComboBox1.Text = "" Then Exit Sub
        For i As Integer = 0 To dbi1.Rows.Count - 1
            dbi1.Item(col, i).Value = Replace(dbi1.Item(col, i).Value & "", ComboBox1.Text, ComboBox2.Text)
        Next
        lblstatus.Text = "Por Revisar"
        btninicia.Enabled = False
    End Sub

End Class
