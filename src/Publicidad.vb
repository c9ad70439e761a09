''' <summary>
''' Runs a customer-facing display that cycles advertising images or product records on Timer1 and
''' can slide in a panel that shows a customer's order. Settings live in PubX1.DAT: Local_inicia
''' reads it when the form loads and on Apply, and Local_Cierra writes it back in the same line
''' order. ListBox1 is the shared playlist. mostrarFiles or ScripFile fills it, and Timer1_Tick
''' walks it with ficha1 up to fichaMaxima. The visorisopen value coordinates the order panel: 0
''' means closed, 1 means idle and 2 means the order is showing. DisplayII, Timer2 and Timer3 move
''' between these states, and captions are overwritten only when the state is not 2.
''' </summary>
Public Class Publicidad
    ''' <summary>
    ''' Index of the next playlist item to show; Timer1_Tick wraps it to 0 once it reaches
    ''' fichaMaxima.
    ''' </summary>
    Private ficha1 As Integer
    ''' <summary>
    ''' Number of items last loaded into ListBox1; zero or less makes Timer1_Tick do nothing.
    ''' </summary>
    Private fichaMaxima As Integer
    ''' <summary>
    ''' Target width of tl2 column 0 when the order panel is open, kept at half of tl2's width, e.g.
    ''' 800 px gives 400.
    ''' </summary>
    Private myownsize As Integer
    ''' <summary>
    ''' Direction of the Timer2 animation: True grows the order column and False shrinks it.
    ''' </summary>
    Private chat As Boolean

    Private Sub Publicidad_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        visorisopen = 0
        Me.Dispose()
    End Sub

    Private Sub Publicidad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Sistemas DordaBex - Restaurant  Publicidad"
        ' Settings and the playlist are loaded before the timer starts, so the first tick already
        ' has items.
        Local_inicia()
        Timer1.Enabled = True
        Panel1.Height = 0
        tl1.RowStyles(0).Height = 0
        Timer1.Enabled = True
        lbldesing.Text = "Sistemas DordaBex - Restaurant " & vbNewLine & "www.dordabex.example"
        pb1.Image = pbsublime.Image
        myownsize = CInt(tl2.Width / 2)
        ' State 1 lets DisplayII open the order panel.
        visorisopen = 1
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        ' Settings are saved only on this menu path and on Apply; closing the form through
        ' FormClosing does not save them.
        Local_Cierra()
        Timer1.Enabled = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Chooses the playlist source from rb1: image files in a folder, or product records from the
    ''' script file. Timer1_Tick compares lblaccion's text literally, so "Archivo de Productos" must
    ''' stay identical in both places.
    ''' </summary>
    Private Sub accion1()
        If rb1.Checked Then
            lblaccion.Text = "Desde Ruta de Origen"
            'carga ruta por defecto si no existe '
            If lblruta.Text = "" Then lblruta.Text = RGlobaL & "Pub\"
            ' Only an existing folder is scanned; otherwise the path reverts to the default under
            ' RGlobaL.
            If My.Computer.FileSystem.DirectoryExists(lblruta.Text) Then
                'carga solo las iamgenes existntes'
                mostrarFiles(lblruta.Text)
            Else
                'si no la posee se reinicia la ruta por defecto'
                lblruta.Text = RGlobaL & "Pub\"
            End If
        Else
            lblaccion.Text = "Archivo de Productos"
            ' The Boolean result is ignored here; Button1_Click is where a missing script is acted
            ' on.
            Call ScripFile(RGlobaL & Empfolder & "Servicios\")
        End If
    End Sub

    ''' <summary>
    ''' When PubX1.DAT is absent nothing is read, and the controls keep their designer values.
    ''' </summary>
    Private Sub Local_inicia()
        If Not My.Computer.FileSystem.FileExists(RGlobaL & "PubX1.DAT") Then

        Else
            'leer arcvhivo'
            Dim Data1(20) As String
            Dim i As Integer
            Try
                FileOpen(1, RGlobaL & "PubX1.DAT", OpenMode.Input)

                Do Until EOF(1)
                    Data1(i) = LineInput(1)
                    i = i + 1
                Loop

                ' Lines map by position to values written by Local_Cierra: 0-1 radio states, 2 and
                ' 6 the interval, 3 the folder, 4-5 colour names, 7-11 check states. Failed
                ' implicit conversions go to Catch. Setting rb1/rb2 can raise CheckedChanged and
                ' run accion1 early, with only part of the state restored.
                rb1.Checked = Data1(0)
                rb2.Checked = Data1(1)
                nu1.Tag = Data1(2)
                lblruta.Text = Data1(3)
                Label11.Tag = Data1(4)
                Label12.Tag = Data1(5)
                nu1.Tag = Data1(6)
                chk1.CheckState = Data1(7)
                chk2.CheckState = Data1(8)
                chk2.CheckState = Data1(9)
                chk2.CheckState = Data1(10)
                chk2.CheckState = Data1(11)
                FileClose(1)

                If IsNumeric(nu1.Tag) Then
                    nu1.Value = CType(nu1.Tag, Decimal)
                    ' The interval is two seconds per unit of nu1, e.g. 5 gives 10000 ms. A
                    ' non-numeric tag leaves the interval unchanged.
                    Timer1.Interval = nu1.Tag * 2000
                Else
                    nu1.Tag = 10
                End If
                Label11.BackColor = colorDesdeNombre(CStr(Label11.Tag))
                Label12.BackColor = colorDesdeNombre(CStr(Label12.Tag))

                ' Label11's colour is the text colour everywhere and Label12's colour is the
                ' background.
                txlist.BackColor = colorDesdeNombre(CStr(Label12.Tag))
                txlist.ForeColor = colorDesdeNombre(CStr(Label11.Tag))

                lbldesing.ForeColor = Label11.BackColor

                Me.BackColor = Label12.BackColor

                If chk1.CheckState = CheckState.Checked Then
                    tl1.RowStyles(2).Height = 90
                Else
                    tl1.RowStyles(2).Height = 0
                End If

                If chk2.CheckState = CheckState.Checked Then
                    pb1.SizeMode = PictureBoxSizeMode.CenterImage
                Else
                    pb1.SizeMode = PictureBoxSizeMode.StretchImage
                End If
                ' Runs last so the playlist is built from the restored path and mode.
                Call accion1()

            Catch EX As Exception
                'error al leer datos resetenado a Default'
                nu1.Tag = 10
                Timer1.Interval = 2000
                lblruta.Text = RGlobaL & "Pub\"

                tl1.RowStyles(2).Height = 90

                Label11.BackColor = Color.Black
                Label12.BackColor = Color.WhiteSmoke
                lbldesing.ForeColor = Color.Black
                Me.BackColor = Color.WhiteSmoke

                'reset configuraciones Por Defecto'
            Finally
                FileClose(1)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Parses names produced by Color.Name: known names such as "Black" come back directly, and
    ''' other colours are stored as ARGB hex, e.g. "ff000080" gives alpha 255 and blue 128. Text
    ''' that is neither throws, which Local_inicia's Catch handles.
    ''' </summary>
    Private Function colorDesdeNombre(ByVal nombre As String) As Color
        Dim c As Color = Color.FromName(nombre)
        If c.IsKnownColor Then Return c
        Return Color.FromArgb(Convert.ToInt32(nombre, 16))
    End Function

    ''' <summary>
    ''' Writes 12 lines in exactly the order Local_inicia reads them, so any change must be made in
    ''' both methods. Write errors are swallowed and leave the previous file.
    ''' </summary>
    Private Sub Local_Cierra()
        'cierra'
        Try
            FileOpen(1, RGlobaL & "PubX1.DAT", OpenMode.Output)
            PrintLine(1, rb1.Checked)
            PrintLine(1, rb2.Checked)
            PrintLine(1, nu1.Tag)
            PrintLine(1, lblruta.Text)
            ' Saves the label's current BackColor rather than its Tag, so a reset made by clicking
            ' the label is what persists.
            PrintLine(1, Label11.BackColor.Name)
            PrintLine(1, Label12.BackColor.Name)

            PrintLine(1, nu1.Tag)
            PrintLine(1, chk1.CheckState)
            PrintLine(1, chk2.CheckState)
            PrintLine(1, chk2.CheckState)
            PrintLine(1, chk2.CheckState)
            PrintLine(1, chk2.CheckState)
            FileClose(1)
        Catch EX As Exception
        Finally
            FileClose(1)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' VB's And does not short-circuit, so ScripFile runs and refills the list even in folder
        ' mode. The later Local_inicia call rebuilds the correct list.
        If rb2.Checked = True And Not ScripFile(RGlobaL & Empfolder & "Servicios\") Then
            MsgBox("¡No se encuentra el archivo de Scrip de Productos!", MsgBoxStyle.Exclamation, "Scrip No encontrado")
            rb1.Checked = True
            Call accion1()
        End If

        Panel1.Height = 0
        tl1.RowStyles(0).Height = 0

        ' Applies settings by saving them and reading them back, so the form state matches the
        ' file.
        Call Local_Cierra()
        Call Local_inicia()
        Timer1.Enabled = True
    End Sub

    Private Sub VerPanelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerPanelToolStripMenuItem.Click
        ' Pauses the slideshow while the settings panel is open; Button1_Click collapses the panel
        ' and restarts the timer.
        Timer1.Enabled = False
        Panel1.Height = 237
        tl1.RowStyles(0).Height = 236
    End Sub

    ''' <summary>
    ''' Receives a bare file name from ListBox1 and joins it to lblruta, which needs a trailing
    ''' backslash.
    ''' </summary>
    Private Sub mostrarImagenRuta(ByVal nfile1 As String)
        If lblruta.Text = "" Then lblruta.Text = RGlobaL & "Pub\"

        If My.Computer.FileSystem.FileExists(lblruta.Text & nfile1) Then
            Try
                Dim fs As New System.IO.FileStream(lblruta.Text & nfile1, IO.FileMode.Open, IO.FileAccess.Read)
                Try
                    ' The image is decoded from a copy in memory, so it stays valid once fs is closed.
                    Dim copia As New System.IO.MemoryStream()
                    fs.CopyTo(copia)
                    copia.Position = 0
                    pb1.Image = System.Drawing.Image.FromStream(copia)
                    fs.Close()
                    fs.Dispose()
                Catch ex As Exception
                    fs.Close()
                    fs.Dispose()
                    pb1.Image = Nothing
                End Try
                ' In state 2 lbldesing shows order totals, so the company caption must not replace
                ' them.
                If visorisopen <> 2 Then lbldesing.Text = NombreEmpresa.ToString & vbNewLine & "Teléfono: " & TelEmpresa.ToString
            Catch ex As Exception
                ' Reached when the file stream itself cannot be opened.
                pb1.Image = pbsublime.Image
                If visorisopen <> 2 Then lbldesing.Text = NombreEmpresa.ToString & vbNewLine & "Teléfono: " & TelEmpresa.ToString
            End Try
        Else
            pb1.Image = pbsublime.Image
            If visorisopen <> 2 Then lbldesing.Text = NombreEmpresa.ToString & vbNewLine & "Teléfono: " & TelEmpresa.ToString
        End If
    End Sub
    ''' <summary>
    ''' Each record is tab-separated: field 0 names a .jpg in the Data folder, field 1 is the
    ''' upper-cased description, and fields 2 and 3 surround the Mone text. For example
    ''' "A12&lt;Tab&gt;Pizza&lt;Tab&gt;1&lt;Tab&gt;9.50" shows A12.jpg with "PIZZA 1 … 9.50". Fewer
    ''' than four fields throw and return False.
    ''' </summary>
    Private Function MostrarInvent(ByVal nfile1 As String) As Boolean
        If nfile1 = "" Then Return False
        Dim Data1(10) As String
        Try
            Data1 = Split(nfile1, vbTab)
            If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Data\" & Data1(0) & ".jpg") Then
                Try
                    pb1.Image = Returnimage(Data1(0), RGlobaL & Empfolder & "Data\", ".jpg")
                Catch ex As Exception
                    pb1.Image = pbsublime.Image
                End Try
            Else
                ' Without a product image, the error image or a blank picture is shown instead.
                Respuesta2()
            End If
            If visorisopen <> 2 Then lbldesing.Text = Data1(1).ToUpper & " " & Data1(2) & " " & Mone.ToString & " " & Data1(3)
            Return True
        Catch ex As Exception
            pb1.Image = pbsublime.Image
            If visorisopen <> 2 Then lbldesing.Text = NombreEmpresa.ToString
            Return False
        End Try
    End Function

    Sub Respuesta2()
        If My.Computer.FileSystem.FileExists(RGlobaL & "Errores\ERRORIMAGEL.jpg") Then
            pb1.Image = System.Drawing.Bitmap.FromFile(RGlobaL & "Errores\ERRORIMAGEL.jpg")
        Else
            pb1.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Lists only file names, not full paths, of top-level .jpg, .png and .gif files, and creates
    ''' the folder if it is missing.
    ''' </summary>
    Private Sub mostrarFiles(ByVal dataChet As String)
        ListBox1.Items.Clear()

        Try
            If Not My.Computer.FileSystem.DirectoryExists(dataChet) Then
                My.Computer.FileSystem.CreateDirectory(dataChet)
            End If

            Dim varofile As System.IO.FileInfo

            For Each foundFile As String In My.Computer.FileSystem.GetFiles _
            (dataChet, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, _
            "*.jpg", "*.png", "*.gif")
                varofile = New System.IO.FileInfo(foundFile)
                ListBox1.Items.Add(varofile.Name)
            Next

            ' ficha1 is not reset here; Timer1_Tick wraps it if it now exceeds the new count.
            fichaMaxima = ListBox1.Items.Count

            If fichaMaxima >= 1 Then
                lblestado.Text = CStr(fichaMaxima) & " Archivos de Publicidad"
            Else
                lblestado.Text = "No Existen" & " Archivos de Publicidad"
            End If
        Catch EX As Exception
            lblestado.Text = "No Existen Archivos de Publicidad"
        End Try
    End Sub

    ''' <summary>
    ''' Each line of SC1.DAT becomes one playlist item for MostrarInvent. A missing file only sets
    ''' the label at first, and then FileOpen throws and the Catch returns False.
    ''' </summary>
    Private Function ScripFile(ByVal dataChet As String) As Boolean
        ListBox1.Items.Clear()

        If Not My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Servicios\SC1.DAT") Then lblestado.Text = "¡Scrip No encontrado!"
        Try
            FileOpen(1, RGlobaL & Empfolder & "Servicios\SC1.DAT", OpenMode.Input)
            Do Until EOF(1)
                ListBox1.Items.Add(LineInput(1))
            Loop
            FileClose(1)
            fichaMaxima = ListBox1.Items.Count
            lblestado.Text = CStr(fichaMaxima) & " Registros en Scrip"
            Return True
        Catch ex As Exception
            lblestado.Text = "¡Scrip No encontrado!"
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Shows item ficha1 and then advances it, e.g. with 3 items it shows 0, 1, 2, then resets to
    ''' 0.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If fichaMaxima <= 0 Then Exit Sub
        If ficha1 >= fichaMaxima Then ficha1 = 0

        If lblaccion.Text = "Archivo de Productos" Then
            'LEO FICHAS DE ACUERDOA ARCHIVO'
            Call MostrarInvent(ListBox1.Items(ficha1).ToString)
        Else
            mostrarImagenRuta(ListBox1.Items(ficha1).ToString)
        End If
        ficha1 = ficha1 + 1

    End Sub

    Private Sub nu1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nu1.ValueChanged
        ' The Tag mirrors the value because Local_Cierra saves the Tag.
        nu1.Tag = nu1.Value
    End Sub
    ''' <summary>
    ''' In state 1 the first call writes the header, starts the slide-in and enters state 2, and
    ''' later calls only append lines and refresh totals. In state 0 only the order and customer
    ''' labels change. orden = 1 arms Timer3 to close the panel.
    ''' </summary>
    Friend Function DisplayII(ByVal orden As Integer, ByVal ped As String, ByVal cliente As String, ByVal total1 As String, ByVal detalle As String, ByVal totart As String) As Boolean
        lblpide.Text = ped
        Label7.Text = cliente.ToUpper
        If visorisopen = 1 Then
            chat = True
            Timer2.Enabled = True
            txlist.Text = "CANTIDAD  DESCRIPCION                      PRECIO" & vbNewLine
            txlist.Text = txlist.Text & detalle.ToUpper & vbNewLine
            lbldesing.Text = "Total " & Mone.ToString & " " & total1 & vbNewLine & "Total Articulos " & totart
            visorisopen = 2
        ElseIf visorisopen = 2 Then
            txlist.Text = txlist.Text & detalle.ToUpper & vbNewLine
            lbldesing.Text = "Total " & Mone.ToString & " " & total1 & vbNewLine & "Total Articulos " & totart
        End If
        If orden = 1 Then
            Timer3.Enabled = True
        End If
    End Function

    ''' <summary>
    ''' Animates tl2 column 0 by 2 px per tick, e.g. about 200 ticks to reach 400 px.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        If chat = True Then
            If tl2.ColumnStyles(0).Width >= myownsize Then
                visorisopen = 2
                chat = False
                Timer2.Enabled = False
                ' Once fully open, the slideshow stops so it cannot overwrite the order captions.
                Timer1.Enabled = False
            Else
                tl2.ColumnStyles(0).Width = tl2.ColumnStyles(0).Width + 2
            End If
        Else
            If tl2.ColumnStyles(0).Width <= 1 Then
                chat = True
                Timer2.Enabled = False
                visorisopen = 1
                ' The slideshow resumes only if the settings panel row is collapsed.
                If tl1.RowStyles(0).Height < 1 Then Timer1.Enabled = True
            Else
                tl2.ColumnStyles(0).Width = tl2.ColumnStyles(0).Width - 2
            End If
        End If
    End Sub

    Private Sub Publicidad_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        myownsize = CInt(tl2.Width / 2)
        ' Keeps an open order panel at half the new width.
        If visorisopen = 2 Then tl2.ColumnStyles(0).Width = myownsize
    End Sub

    Private Sub Publicidad_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        myownsize = CInt(tl2.Width / 2)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        sripfile.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        fb1.Reset()
        fb1.ShowDialog()
        If fb1.SelectedPath = Nothing Then Exit Sub
        lblruta.Text = fb1.SelectedPath
        ' Ensures a trailing backslash, since file names are appended directly, e.g. "D:\Imagenes"
        ' becomes "D:\Imagenes\".
        If lblruta.Text <> Nothing And Microsoft.VisualBasic.Right(lblruta.Text, 1) <> "\" Then lblruta.Text = lblruta.Text & "\"
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb1.CheckedChanged
        ' Switching options fires CheckedChanged on both radio buttons, so accion1 runs twice.
        Call accion1()
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb2.CheckedChanged
        Call accion1()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim colorDlg As New ColorDialog
        If colorDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label11.BackColor = colorDlg.Color
            ' The Tag holds Color.Name, which colorDesdeNombre can parse back.
            Label11.Tag = colorDlg.Color.Name
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim colorDlg As New ColorDialog
        If colorDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label12.BackColor = colorDlg.Color
            Label12.Tag = colorDlg.Color.Name
        End If
    End Sub

    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label12.Click
        ' Clicking the label restores the default background, and Local_Cierra persists it.
        Label12.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click
        Label11.BackColor = Color.Black
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' Fires once: state 1 is set at once, so slideshow captions can resume while Timer2 is
        ' still shrinking the panel.
        visorisopen = 1
        chat = False
        txlist.Text = ""
        Timer2.Enabled = True
        Timer3.Enabled = False
    End Sub
End Class
