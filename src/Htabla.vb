''' <summary>
''' Shows a 10 by 20 grid of 200 quick-access product buttons for the ventas sales form. On load, it
''' creates the buttons and stores them in Nupud by index. It then restores each button's caption
''' and background image from TableHCCs.baq, one line per button. Outside edit mode, a click looks
''' the product up in ventas and either adds it using a value read through BalanzaNumber or enables
''' this form's quantity controls, whose Button1 then adds it. In edit mode, a click opens Busqueda
''' to assign a product, and closing the form writes every caption back to the file.
''' </summary>
Public Class Htabla
    ''' <summary>
    ''' Set only by the configure menu after its checks pass; it turns button clicks into product
    ''' assignment and makes exit save the table.
    ''' </summary>
    Dim inEdit As Boolean = False
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Routes this button through the menu handler so both exit paths share the save-on-edit
        ' logic.
        SalirToolStripMenuItem.PerformClick()
    End Sub
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        ' Saving happens only after edit mode was entered; the form closes whether or not the save
        ' succeeded.
        If inEdit = True Then
            If SaveTable() = True Then
                MsgBox("¡Configuración de la Tabla de Acceso Rapido, almacenada Satisfactoriamente!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Cambios Guardados")
            Else
                MsgBox("¡Error al guardar los cambios!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Cambios No Guardados")
            End If
        End If
        ventas.btntabla.Text = "HTable"
        Close()
        Dispose()
    End Sub
    Private Sub Htabla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lblerror.Text = "Seleccione el Producto a Agregar"
        ' Each column gets 95 / 10 = 9.5 percent of the width, so the ten columns together claim
        ' 95 percent.
        Dim i As Integer, Row As Integer, Column As Integer, Width As Single, Height As Single, bfont As New System.Drawing.Font("Arial", 7, System.Drawing.FontStyle.Bold)
        ' Define grid size
        Column = 10
        Row = 20

        ' Define cell Width and Height

        Width = 95 / Column

        ' Reset Layout

        tl1.RowStyles.Clear()
        tl1.ColumnStyles.Clear()

        ' Set Layout  

        tl1.ColumnCount = Column
        For q = 0 To Column - 1
            tl1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, Width))
        Next
        ' Twenty fixed 80-pixel rows times ten columns gives 200 cells, one per button (Nuppe), so
        ' each docked button fills exactly one cell.
        Height = 80
        tl1.RowCount = Row
        For q = 0 To Row - 1
            tl1.RowStyles.Add(New RowStyle(SizeType.Absolute, Height))
        Next

        ' Generate Buttons
        For i = 1 To Nuppe
            ' Buttons are numbered 1 to Nuppe and Nupud(0) stays unused; setting Parent places
            ' each button in the next free cell of tl1 in creation order.
            Nupp = New Button
            Nupp.Parent = tl1
            ' The index in Tag is how Nupp_Click finds the matching Nupud entry.
            Nupp.Tag = i
            Nupp.Dock = DockStyle.Fill
            Nupp.ImageAlign = ContentAlignment.MiddleCenter
            Nupp.FlatStyle = FlatStyle.Popup
            Nupp.ForeColor = Color.DarkRed
            Nupp.Font = bfont
            Nupp.TextAlign = ContentAlignment.MiddleCenter
            Nupp.Visible = True
            Nupp.Margin = New Padding(0, 0, 0, 0)

            AddHandler Nupp.Click, AddressOf Nupp_Click ' Assign handler
            Nupud(i) = Nupp ' Store button reference in array
        Next
        ' Must run after the loop, because Start_Tabla writes into the Nupud entries created
        ' above.
        Start_Tabla()
    End Sub
    Private Sub Nupp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer = sender.tag()
        If inEdit = True Then
            ' Both fields are cleared first, so if Busqueda closes without a selection the Text
            ' stays empty and the button keeps its old caption.
            lbltablecontrol.Text = ""
            lbltablecontrol.Tag = ""
            Busqueda.lblllamada.Text = "HTablas"
            Busqueda.btnadd.Enabled = True
            Busqueda.TextBox1.Focus()
            Busqueda.ShowDialog()
            If lbltablecontrol.Text <> "" Then
                ' The caption has the form code-name, for example Tag "123" and Text "Arroz" give
                ' "123-Arroz"; the part before the first dash is later used as the search code.
                Nupud(i).Text = lbltablecontrol.Tag + "-" + lbltablecontrol.Text
            End If
        Else
            Dim valor(2) As String
            Dim valorbal As String
            ' For "123-Arroz" the first element is "123", which is sent to the ventas search; an
            ' empty caption yields an empty first element and the click is ignored.
            valor = Split(Nupud(i).Text, "-")
            If valor(0) = "" Then Exit Sub
            ventas.txtsearch.Text = valor(0)
            ventas.BuscaporinVentas(ventas.txtsearch.Text)
            ' Builds the label from at most 50 characters of the ventas description, followed by
            ' Mone and the formatted price of the selected price list.
            Me.lblfind.Text = Strings.Left(ventas.lblfind.Text, 50) & "... " & Mone.ToString & " " & My_Formati(ventas.cmbprecio.Text, decTot, 1)
            If ventas.lblfind.Text <> "" Then
                ' Items of type KG with hBalBool on skip the quantity controls and take their
                ' quantity from BalanzaNumber.
                If hBalBool = True And ventas.lblfindtipo.Text = "KG" Then
                    ventas.txtcant.Enabled = False
                    valorbal = BalanzaNumber()
                    ' BalanzaNumber reports a communication error as "X" and a timeout as an empty
                    ' string; any other value is used as the quantity.
                    If valorbal = "X" Then
                        MsgBox("¡Error en la comunicación con la Balanza!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error en Comunicación")
                        Exit Sub
                    End If
                    If valorbal = "" Then
                        MsgBox("Tiempo de respuesta agotado para la solicitud." & vbNewLine & _
                        "Verificar que la balanza este encendida." & vbNewLine & _
                        "Verificar la conexión Balanza-PC.", _
                    MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                    Else
                        ventas.txtcant.Text = valorbal
                        ' A reading of zero stops here, so nothing is added to the sale.
                        If ventas.txtcant.Text = 0 Then
                            MsgBox("¡No hay Peso en la balanza!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Peso en Cero")
                            Exit Sub
                        End If
                        ' Adds the item in ventas directly with the read value, then copies the
                        ' updated description back.
                        ventas.EmuleTxtCant()
                        Me.lblfind.Text = ventas.lblfind.Text
                    End If
                Else
                    ' Other items start at quantity 1 and wait for Button1; Button2 and Button3
                    ' adjust the amount first.
                    Me.txtcant.Text = 1
                    Me.txtcant.Enabled = True
                    Me.Button1.Enabled = True
                    Me.Button2.Enabled = True
                    Me.Button3.Enabled = True
                    Me.txtcant.Focus()
                End If
            End If
        End If

    End Sub
    Private Sub Start_Tabla()
        ' If the file is missing, every button keeps an empty caption and no image.
        If Not My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Data\TableHCCs.baq") Then
        Else
            Try
                ' File number 1 is also used by SaveTable, so the two routines must not have the
                ' file open at the same time.
                FileOpen(1, RGlobaL & Empfolder & "Data\TableHCCs.baq", OpenMode.Input)
                Dim i As Short = 1
                Dim xstring() As String
                Do While Not EOF(1)
                    ReDim xstring(2)
                    ' Each line has the form g1, tab, caption. The counter i advances for every
                    ' line, including lines not tagged g1, so a line's position decides which
                    ' button it fills.
                    xstring = Split(LineInput(1), vbTab)
                    If xstring(0) = "g1" Then
                        Nupud(i).Text = xstring(1)
                        Try
                            Dim valor(2) As String
                            valor = Split(xstring(1), "-")
                            If valor(0) <> "" Then

                                Try
                                    ' Looks up an image named by the product code in the data
                                    ' folder; if the lookup fails, the button simply has no image.
                                    Nupud(i).BackgroundImage = Returnimage(valor(0), RGlobaL & Empfolder & "Data\", ".jpg")
                                    Nupud(i).BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
                                Catch ex As Exception
                                    Nupud(i).BackgroundImage = Nothing
                                End Try


                            End If
                        Catch ex As Exception
                            Nupud(i).BackgroundImage = Nothing
                        End Try
                    End If
                    i += 1
                Loop
                FileClose(1)
            Catch ex As Exception
                FileClose(1)
            Finally
                FileClose(1)
            End Try
        End If
    End Sub
    Private Function SaveTable() As Boolean
        'Guardar datos crudos
        Try
            ' Output mode replaces the file. Exactly Nuppe lines are written in button order,
            ' empty captions included, which keeps the line-to-button mapping Start_Tabla relies
            ' on.
            FileOpen(1, RGlobaL & Empfolder & "Data\TableHCCs.baq", OpenMode.Output)
            For i As Integer = 1 To Nuppe
                PrintLine(1, "g1" & vbTab & Nupud(i).Text)
            Next
            FileClose(1)
            SaveTable = True
        Catch Exc As System.Exception
            ' A failure is shown and logged through Errores_locales, and the False result makes
            ' the exit handler report that nothing was saved.
            MsgBox(Exc.Message)
            FileClose(1)
            Errores_locales(Err.Number, Exc.Message, "Guardando Table panel ")
            SaveTable = False
        Finally
            FileClose(1)
        End Try
        Return SaveTable
    End Function
    Private Sub ConfigurarTablaDeAccesoRapidoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigurarTablaDeAccesoRapidoToolStripMenuItem.Click
        If inEdit = True Then
            MsgBox("¡Esta editando la tabla actualmente, al salir de Ventas se almacenaran los cambios!", MsgBoxStyle.Exclamation, "En uso")
            Exit Sub
        End If

        ' Editing is refused while either ventas total label holds an amount above zero.
        If ventas.lbltotalVenta.Text > 0 Or ventas.lbllaotra.Text > 0 Then
            MsgBox("¡Para Configurar las Tablas de Acceso Rápido, No pueden haber ventas en proceso!", MsgBoxStyle.Exclamation, "Venta en proceso")
            Exit Sub
        End If
        Seguro(13, "")
        ' HRespA, checked after the Seguro call with code 13, decides whether edit mode starts.
        If HRespA = False Then Exit Sub
        MsgBox("¡Pulse sobre cada Boton para Agregar el Producto!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Editar Tabla de Acceso Rapido")
        lblerror.Text = "Pulse sobre el Producto a Incluir en la Tabla"
        Me.inEdit = True
    End Sub

    Private Sub EliminarTablaDeAccesoRápidoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarTablaDeAccesoRápidoToolStripMenuItem.Click
        Seguro(16, "")
        If HRespA = False Then Exit Sub
        ' Returns False when there is no file, in which case the form stays open and no message
        ' appears.
        If EliminarTablaL() = True Then
            MsgBox("¡Tabla de acceso rapido Eliminada!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Eliminar Tabla de Acceso Rapido")
            Close()
            Dispose()
        End If
    End Sub
    Private Function EliminarTablaL() As Boolean
        Try
            If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Data\TableHCCs.baq") Then
                My.Computer.FileSystem.DeleteFile(RGlobaL & Empfolder & "Data\TableHCCs.baq")
                EliminarTablaL = True
            Else
                EliminarTablaL = False
            End If
        Catch ex As Exception
            EliminarTablaL = False
        End Try
        Return EliminarTablaL
    End Function
    ''' <summary>
    ''' The array bound Nuppe gives 201 slots, of which indices 1 to 200 are used, matching the 10
    ''' by 20 grid.
    ''' </summary>
    Const Nuppe As Integer = 200
    Dim Nupud(Nuppe) As Button
    ''' <summary>
    ''' Only a temporary reference used while the buttons are created in Htabla_Load.
    ''' </summary>
    Dim Nupp As Button
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Does nothing unless a product lookup has filled lblfind.
        If lblfind.Text = "" Then Exit Sub
        ' A quantity of zero or less is rejected. After adding, the controls reset and wait for the next
        ' button.
        If Not IsNumeric(txtcant.Text) OrElse CDbl(txtcant.Text) <= 0 Then Exit Sub
        ' Hands the quantity to ventas, where EmuleTxtCant adds the line; the controls then reset
        ' to 1 and are disabled until the next product click.
        ventas.txtcant.Text = txtcant.Text
        ventas.EmuleTxtCant()
        txtcant.Text = 1
        txtcant.Enabled = False
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        lblfind.Text = ""
    End Sub
    Private Sub txtcant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Unit items (UNI) accept only digits, backspace and Enter. Other items also accept a
        ' decimal separator, which is first passed through Cambiadecimales.
        If ventas.txtsearch.Text = "" Then
            Me.lblerror.Text = "No Ha Seleccionado Ningun Producto o No existe"
        Else
            If ventas.lblfindtipo.Text = "UNI" Then
                Select Case e.KeyChar
                    Case "0"c To "9"c, vbBack, vbCr
                    Case Else
                        e.KeyChar = ""
                End Select
            Else
                If e.KeyChar = "."c Or e.KeyChar = ","c Then
                    e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
                End If
                Select Case e.KeyChar
                    Case "0"c To "9"c, vbBack, vbCr, ","c, "."c
                    Case Else
                        e.KeyChar = ""
                End Select
            End If
            ' Enter confirms the quantity, just like pressing Button1.
            If e.KeyChar = vbCr Then Button1.PerformClick()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If lblfind.Text = "" Then Exit Sub
        If Not IsNumeric(txtcant.Text) Then txtcant.Text = 1
        ' Non-numeric text resets to 1, and the value never drops below 1; for example, 2 becomes
        ' 1, and 1 stays 1.
        If Val(txtcant.Text) > 1 Then txtcant.Text -= 1
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If lblfind.Text = "" Then Exit Sub
        If Not IsNumeric(txtcant.Text) Then txtcant.Text = 1
        ' Increments stop at 1000; for example, 999 becomes 1000, and 1000 stays 1000.
        If Val(txtcant.Text) < 1000 Then txtcant.Text += 1
    End Sub

End Class
