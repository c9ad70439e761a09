Imports System.IO

Public Class muebles

    ''' <summary>
    ''' Register of the company's equipment, furniture and premises: code, description, the
    ''' supplier they were bought from (chosen in proveedor, which fills txtprovee and txtidprov),
    ''' invoice, date, cost, place and notes, one a line with tab-separated fields in
    ''' Data\Muebles.dat. Modifying asks for Seguro(89) and deleting for Seguro(90).
    ''' </summary>
    Private Sub muebles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Listar()
        Bloquear(True)
    End Sub

    ''' <summary>
    ''' Nothing while no record is being written, "" for a new one, else the code of the one
    ''' being modified.
    ''' </summary>
    Private Editando As String = Nothing

    Private Function Archivo() As String
        Return RGlobaL & Empfolder & "Data\Muebles.dat"
    End Function

    Private Function Lineas() As List(Of String)
        If File.Exists(Archivo()) Then Return New List(Of String)(File.ReadAllLines(Archivo()))
        Return New List(Of String)
    End Function

    Private Function Indice(ByVal l As List(Of String), ByVal codigo As String) As Integer
        Return l.FindIndex(Function(x) Split(x, vbTab)(0) = codigo)
    End Function

    Private Sub Listar()
        db1.Columns.Clear()
        For Each c As String In {"Código", "Descripción", "ID Prov.", "Proveedor", "Factura", "Adquirido", "Costo " & Mone.ToString, "Ubicación", "Observaciones"}
            db1.Columns.Add(c, c)
        Next
        db1.Columns(1).Width = 200
        db1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dim total As Double = 0
        For Each linea As String In Lineas()
            Dim f() As String = Split(linea & StrDup(8, vbTab), vbTab)
            If f(0) = "" Then Continue For
            db1.Rows.Add(f(0), f(1), f(2), f(3), f(4), f(5), My_Formati(Val(f(6)), decTot, 1), f(7), f(8))
            total += Val(f(6))
        Next
        lbltotal.Text = db1.RowCount & " Registros, Total " & Mone.ToString & " " & My_Formati(total, decTot, 1)
    End Sub

    Private Sub Bloquear(ByVal si As Boolean)
        GroupBox1.Enabled = Not si
        btnsave.Enabled = Not si
        btncancel.Enabled = Not si
        btnnew.Enabled = si
        btnedit.Enabled = si
        btnkill.Enabled = si
        db1.Enabled = si
        If si Then Editando = Nothing
    End Sub

    Private Sub Mostrar()
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim f As DataGridViewCellCollection = db1.CurrentRow.Cells
        ' A row being added is selected before its cells are filled.
        If f(5).Value Is Nothing Then Exit Sub
        txtcodigo.Text = f(0).Value : txtdescribe.Text = f(1).Value
        txtidprov.Text = f(2).Value : txtprovee.Text = f(3).Value
        txtfactura.Text = f(4).Value : datecompra.Value = CDate(f(5).Value)
        txtcosto.Text = CDbl(f(6).Value) : txtubica.Text = f(7).Value : txtobserva.Text = f(8).Value
    End Sub

    Private Sub db1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.SelectionChanged
        If Editando Is Nothing Then Mostrar()
    End Sub

    Private Sub btnnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnew.Click
        For Each t As TextBox In {txtcodigo, txtdescribe, txtidprov, txtprovee, txtfactura, txtcosto, txtubica, txtobserva}
            t.Text = ""
        Next
        datecompra.Value = CDate(main.lblfecaja.Text)
        Bloquear(False)
        Editando = ""
        txtcodigo.Focus()
    End Sub

    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        If db1.CurrentRow Is Nothing Then Exit Sub
        HRespA = False
        Seguro(89, "Equipo o mobiliario " & txtcodigo.Text)
        If HRespA = False Then Exit Sub
        Mostrar()
        Bloquear(False)
        Editando = txtcodigo.Text
    End Sub

    Private Sub btnkill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkill.Click
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim codigo As String = db1.CurrentRow.Cells(0).Value
        If MsgBox("¿Desea Eliminar " & codigo & " " & db1.CurrentRow.Cells(1).Value & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar") = MsgBoxResult.No Then Exit Sub
        HRespA = False
        Seguro(90, "Equipo o mobiliario " & codigo)
        If HRespA = False Then Exit Sub
        Dim l As List(Of String) = Lineas()
        Dim i As Integer = Indice(l, codigo)
        If i < 0 Then Exit Sub
        l.RemoveAt(i)
        If Escribir(l) Then Listar()
    End Sub

    Private Function Escribir(ByVal l As List(Of String)) As Boolean
        Try
            File.WriteAllLines(Archivo(), l)
            Return True
        Catch ex As Exception
            MsgBox("¡Imposible guardar!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Return False
        End Try
    End Function

    Private Function Limpio(ByVal t As String) As String
        Return Trim(t).Replace(vbTab, " ")
    End Function

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If Editando Is Nothing Then Exit Sub
        Dim codigo As String = Limpio(txtcodigo.Text).ToUpper
        If codigo = "" Or Limpio(txtdescribe.Text) = "" Then
            MsgBox("¡Escriba el código y la descripción!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtcodigo.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtcosto.Text) Then
            MsgBox("¡Costo incorrecto!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtcosto.Focus()
            Exit Sub
        End If
        Dim l As List(Of String) = Lineas()
        If Indice(l, codigo) >= 0 And codigo <> Editando Then
            MsgBox("¡Ya existe el código " & codigo & "!", MsgBoxStyle.Exclamation, "Código existente")
            txtcodigo.Focus()
            Exit Sub
        End If
        Dim linea As String = Join({codigo, Limpio(txtdescribe.Text), Val(txtidprov.Text).ToString, Limpio(txtprovee.Text), Limpio(txtfactura.Text),
                                    datecompra.Text, Trim(Str(CDbl(txtcosto.Text))), Limpio(txtubica.Text), Limpio(txtobserva.Text)}, vbTab)
        Dim i As Integer = IIf(Editando = "", -1, Indice(l, Editando))
        If i >= 0 Then l(i) = linea Else l.Add(linea)
        If Not Escribir(l) Then Exit Sub
        Bloquear(True)
        Listar()
        MsgBox("¡Datos guardados satisfactoriamente!", MsgBoxStyle.Information, Me.Text)
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Bloquear(True)
        Mostrar()
    End Sub

    Private Sub cmdprovee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprovee.Click
        proveedor.lblaccion.Text = 7
        proveedor.ShowDialog()
    End Sub

    Private Sub txtcosto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcosto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter), ",", "."
            Case Else : e.KeyChar = ""
        End Select
    End Sub

    Private Sub btnprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprint.Click
        If db1.RowCount = 0 Then Exit Sub
        Dim printr As New OpcionPrint
        printr.MadeReportPrinted(True, db1, db1.RowCount - 1, Me.Text, lbltotal.Text, 7, 8, True, {0, 1, 3, 4, 5, 6, 7}, {80, 220, 180, 80, 70, 90, 120},
                                 {10, 80, 220, 180, 80, 70, 90}, {0, 0, 0, 0, 0, 0, 0}, {""}, {0}, 0, True)
    End Sub

    Private Sub btnsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalir.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
