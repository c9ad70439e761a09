''' <summary>
''' Publicar Items of the menu board (pantalla "Menú Activo"): draws the items of pantalla.db1
''' (code, description, price, department) as a board grouped by department and saves it as a
''' picture in the advertising folder Pub\, whose pictures the Publicidad screen rotates.
''' </summary>
Public Class pantalla_p

    Private Sub pantalla_p_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label3.BackColor = MyColorDordaBex
        txttitulo.Text = NombreEmpresa.ToString
        lblruta.Text = RGlobaL & "Pub\"
        pb1.Image = DibujarMenu()
    End Sub

    Private Sub pantalla_p_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The board, 1024 x 768, with the title on top and one line per item under its department.
    ''' </summary>
    Friend Function DibujarMenu() As Bitmap
        Dim menu As New Bitmap(1024, 768)
        Dim filas As New List(Of String())
        For i As Integer = 0 To pantalla.db1.RowCount - 1
            If pantalla.db1.Rows(i).IsNewRow Then Continue For
            filas.Add({CStr(pantalla.db1.Item(3, i).Value), CStr(pantalla.db1.Item(1, i).Value), CStr(pantalla.db1.Item(2, i).Value)})
        Next
        ' Grouped by department, keeping the order of the items inside each one.
        Dim departamentos As New List(Of String)
        For Each f As String() In filas
            If Not departamentos.Contains(f(0)) Then departamentos.Add(f(0))
        Next
        departamentos.Sort()
        Dim alto As Single = Math.Min(40, 640 / Math.Max(1, filas.Count + departamentos.Count))
        Using g As Graphics = Graphics.FromImage(menu)
            g.Clear(Color.Black)
            Dim centrado As New StringFormat With {.Alignment = StringAlignment.Center}
            Dim derecha As New StringFormat With {.Alignment = StringAlignment.Far}
            g.DrawString(txttitulo.Text, New Font("Arial", 36, FontStyle.Bold), Brushes.Gold, New RectangleF(0, 20, 1024, 60), centrado)
            Dim letra As New Font("Arial", alto * 0.55F, FontStyle.Regular)
            Dim letraDep As New Font("Arial", alto * 0.6F, FontStyle.Bold)
            Dim y As Single = 100
            For Each actual As String In departamentos
                g.DrawString(actual.ToUpper, letraDep, Brushes.Orange, 60, y)
                y += alto
                For Each f As String() In filas
                    If f(0) <> actual Then Continue For
                    g.DrawString(f(1), letra, Brushes.White, 90, y)
                    g.DrawString(Mone.ToString & " " & f(2), letra, Brushes.White, New RectangleF(600, y, 364, alto), derecha)
                    y += alto
                Next
            Next
        End Using
        Return menu
    End Function

    ''' <summary>
    ''' Saves the board as lblruta + txtarchivo + ".png", creating the folder if needed.
    ''' </summary>
    Friend Function PublicarMenu() As Boolean
        Try
            If Not My.Computer.FileSystem.DirectoryExists(lblruta.Text) Then My.Computer.FileSystem.CreateDirectory(lblruta.Text)
            Using menu As Bitmap = DibujarMenu()
                menu.Save(lblruta.Text & Trim(txtarchivo.Text) & ".png", System.Drawing.Imaging.ImageFormat.Png)
            End Using
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Publicando Menú Activo")
            Return False
        End Try
    End Function

    Private Sub txttitulo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttitulo.TextChanged
        If Me.Visible Then pb1.Image = DibujarMenu()
    End Sub

    Private Sub btnpublicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpublicar.Click
        If Trim(txtarchivo.Text) = "" Or FindInvalidCharacters(txtarchivo.Text) > 0 Then
            MsgBox("No estan Permitidos los Siguientes Caracteres especiales /\*""¿?:<>|", MsgBoxStyle.Exclamation, "Nombre de Archivo")
            txtarchivo.Focus()
            Exit Sub
        End If
        If pantalla.db1.RowCount = 0 Then
            MsgBox("¡La plantilla no tiene Items!", MsgBoxStyle.Exclamation, "Publicar Items")
            Exit Sub
        End If
        If PublicarMenu() Then
            MsgBox("¡Publicado satisfactoriamente!" & vbNewLine & lblruta.Text & Trim(txtarchivo.Text) & ".png", MsgBoxStyle.Information, "Publicar Items")
        Else
            MsgBox("¡No se pudo publicar el Menú!", MsgBoxStyle.Exclamation, "Publicar Items")
        End If
    End Sub

    Private Sub btnsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class
