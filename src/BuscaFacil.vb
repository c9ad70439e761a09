''' <summary>
''' Shows a touch-style picker that lists either product departments or the products of one
''' department as a grid of large buttons, and feeds the chosen product into the `ventas` sales
''' form. Load reads the form's Text and Tag to choose a mode. `DepartamentosList` or `ProductList`
''' then queries the database, builds the button grid and sets `accion1`, which the shared click
''' handler uses to decide whether a click navigates or sells. For a product, the click handler runs
''' the `ventas` search, then either reads a scale weight or enables the local quantity buttons.
''' `Button1` then commits the quantity to `ventas` and resets the panel.
''' </summary>
Public Class BuscaFacil
    Dim Nuppe As Integer
    ''' <summary>
    ''' Holds every generated button by row index; it is redimensioned to the row count, so it has
    ''' one spare trailing slot.
    ''' </summary>
    Dim MyBotSelect() As Button
    Dim MyBotonCito As Button
    ''' <summary>
    ''' Mode flag read by the click handler: 0 means department buttons are shown, 2 means product
    ''' buttons are shown.
    ''' </summary>
    Dim accion1 As Integer
    Private Sub BuscaFacil_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The caller signals department mode by setting the form caption; any other caption means
        ' product mode, with the department id carried in Tag.
        If Me.Text = "Departamentos" Then
            lbladd.Text = "Seleccione el Departamento"
            DepartamentosList()
        Else
            lbladd.Text = "Seleccione el Producto"
            ProductList(Val(Me.Tag))
            ' Back only makes sense from a product list, since it returns to the department list.
            BtnBack.Enabled = True
        End If
        Me.Location = New Point(2, 3)
    End Sub
    Private Function DepartamentosList() As Boolean

        ' If the connection cannot be opened, the function leaves before any grid is built, so the
        ' form stays empty.
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Exit Function
        End If

        '\\ COMPROBAR ACCION A REALIZAR
        accion1 = 0

        Dim tblayout As New TableLayoutPanel
        tblayout.Location = New Point(0, 0)
        tblayout.BackColor = MyColorDordaBex
        tblayout.AutoScroll = True
        tblayout.Size = New Size(620, 400)
        tblayout.RowStyles.Clear()
        ' Two 50% columns give two department buttons per row, each row 70 pixels high.
        tblayout.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
        tblayout.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
        tblayout.RowStyles.Add(New RowStyle(SizeType.Absolute, 70))

        '\\ Initializate memory Datas
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select llinea, llinid  from linea order by llinea asc;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)

            If myData.Rows.Count > 0 Then
                '\\ Initializate memory Buttons
                ReDim MyBotSelect(myData.Rows.Count)
                Dim vcolumna As Integer = 0
                Dim vfila As Integer = 0
                Dim vcontrol As Integer = 0

                For i = 0 To myData.Rows.Count - 1
                    MyBotonCito = New Button
                    MyBotonCito.Dock = DockStyle.Fill
                    MyBotonCito.ImageAlign = ContentAlignment.MiddleLeft
                    MyBotonCito.TextAlign = ContentAlignment.MiddleLeft
                    MyBotonCito.TextImageRelation = TextImageRelation.ImageBeforeText
                    MyBotonCito.BackColor = Color.White
                    MyBotonCito.Font = New Font("Segoe UI", 10, FontStyle.Bold)

                    Dim Llinid = myData.Rows(i).Item("llinid").ToString
                    Dim Llinea = myData.Rows(i).Item("llinea").ToString

                    ' A department image is optional; it is looked up as "dep" plus the id plus
                    ' ".jpg" under the company folder.
                    If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder + "RCust\Icount\dep" & Llinid & ".jpg") Then
                        MyBotonCito.Image = Returnimage(Llinid, RGlobaL & Empfolder + "RCust\Icount\dep", ".jpg")
                    Else
                        MyBotonCito.Image = Nothing
                    End If

                    MyBotonCito.Margin = New Padding(1, 1, 1, 1)
                    MyBotonCito.Text = Llinea
                    ' Tag packs the row index and the department id, separated by "¥", and the
                    ' click handler splits it back apart; the id must not contain "¥".
                    MyBotonCito.Tag = CStr(i) & "¥" & Llinid
                    MyBotonCito.Visible = True

                    AddHandler MyBotonCito.Click, AddressOf MyBotonCito_Click
                    MyBotSelect(i) = MyBotonCito
                    tblayout.Controls.Add(MyBotonCito, vcolumna, vfila)
                    ' Fills left to right and wraps after the second button. For 3 departments:
                    ' i=0 goes to (0,0), i=1 to (1,0) and then wraps to row 1, and i=2 goes to
                    ' (0,1).
                    If vcontrol = 1 Then
                        vcontrol = 0
                        vcolumna = 0
                        vfila = vfila + 1
                        tblayout.RowStyles.Add(New RowStyle(SizeType.Absolute, 70))
                    Else
                        vcontrol = vcontrol + 1
                        vcolumna = vcolumna + 1
                    End If

                    ' After the last button, a blank label is placed one row below the current
                    ' position, adding a trailing row of space at the bottom of the scrolling
                    ' grid.
                    If i = myData.Rows.Count - 1 Then
                        Dim lbl As New Label
                        lbl.Text = ""
                        tblayout.RowStyles.Add(New RowStyle(SizeType.Absolute, 70))
                        tblayout.Controls.Add(lbl, vcolumna, vfila + 1)
                    End If
                Next

                tbmain.Controls.Add(tblayout)

            End If

            ' Errors from the query or the grid build are swallowed, and the Finally block closes
            ' the connection on every path.
            CN_Close(CoN)

        Catch ex As Exception
            CN_Close(CoN)
        Finally
            CN_Close(CoN)
        End Try
    End Function
    Private Function ProductList(ByVal elcode As Integer) As Boolean

        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Exit Function
        End If

        '\\ COMPROBAR ACCION A REALIZAR
        accion1 = 2

        Dim tblayout As New TableLayoutPanel
        tblayout.Location = New Point(0, 0)
        tblayout.BackColor = MyColorDordaBex
        tblayout.AutoScroll = True
        tblayout.Size = New Size(620, 400)
        tblayout.RowStyles.Clear()
        ' Three 33% columns with 50-pixel rows fit more product buttons per screen than the
        ' department view.
        tblayout.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33))
        tblayout.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33))
        tblayout.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33))
        tblayout.RowStyles.Add(New RowStyle(SizeType.Absolute, 50))

        '\\ Initializate memory Datas
        myData = New DataTable
        myCommand.Connection = CoN
        ' The department id is concatenated into the SQL as a quoted literal; because `elcode` is
        ' an Integer, only digits and a sign can appear.
        myCommand.CommandText = "select pcode, pdescribe FROM productos where pdepaid ='" & elcode & "' order by pdescribe asc;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)

            If myData.Rows.Count > 0 Then
                '\\ Initializate memory Buttons
                ReDim MyBotSelect(myData.Rows.Count)
                Dim vcolumna As Integer = 0
                Dim vfila As Integer = 0
                Dim vcontrol As Integer = 0

                For i = 0 To myData.Rows.Count - 1
                    MyBotonCito = New Button
                    MyBotonCito.Dock = DockStyle.Fill
                    MyBotonCito.ImageAlign = ContentAlignment.MiddleLeft
                    MyBotonCito.TextImageRelation = TextImageRelation.ImageBeforeText
                    MyBotonCito.BackColor = Color.White
                    MyBotonCito.Font = New Font("Segoe UI", 10, FontStyle.Regular)

                    Dim Pcode = myData.Rows(i).Item("pcode").ToString
                    Dim pdescrip = myData.Rows(i).Item("pdescribe").ToString

                    ' Product images are looked up by product code as a ".jpg" in the Data folder.
                    If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder + "Data\" & Pcode & ".jpg") Then
                        MyBotonCito.Image = Returnimage(Pcode, RGlobaL & Empfolder + "Data\", ".jpg")
                    Else
                        MyBotonCito.Image = Nothing
                    End If

                    MyBotonCito.Margin = New Padding(1, 1, 1, 1)
                    MyBotonCito.Text = pdescrip
                    MyBotonCito.Tag = CStr(i) & "¥" & Pcode
                    MyBotonCito.Visible = True

                    AddHandler MyBotonCito.Click, AddressOf MyBotonCito_Click
                    MyBotSelect(i) = MyBotonCito
                    tblayout.Controls.Add(MyBotonCito, vcolumna, vfila)
                    ' Same wrapping as the department grid, but `vcontrol` cycles 0, 1, 2, so a
                    ' new row starts after every third button.
                    If vcontrol = 2 Then
                        vcontrol = 0
                        vcolumna = 0
                        vfila = vfila + 1
                        tblayout.RowStyles.Add(New RowStyle(SizeType.Absolute, 50))
                    Else
                        vcontrol = vcontrol + 1
                        vcolumna = vcolumna + 1
                    End If

                    If i = myData.Rows.Count - 1 Then
                        Dim lbl As New Label
                        lbl.Text = ""
                        tblayout.RowStyles.Add(New RowStyle(SizeType.Absolute, 50))
                        tblayout.Controls.Add(lbl, vcolumna, vfila + 1)
                    End If
                Next

                tbmain.Controls.Add(tblayout)
            End If

            CN_Close(CoN)

        Catch ex As Exception
            CN_Close(CoN)
        Finally
            CN_Close(CoN)
        End Try
    End Function
    Private Sub MyBotonCito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim nombresito As String
        ' Late-bound read of the clicked button's Tag, which holds an index and a code in the form
        ' "index¥code".
        nombresito = sender.tag
        Dim Mydata(3) As String
        ' Split replaces the declared array, so `Mydata(1)` is the department id or product code
        ' after the "¥".
        Mydata = Split(nombresito, "¥")
        If accion1 = 0 Then
            ' In department mode, this form closes itself and the product view for the chosen
            ' department is opened in its place.
            Me.Close()
            Me.Dispose()
            MOstrarProdenDepart(Val(Mydata(1)))
        Else
            ventas.txtsearch.Text = Mydata(1)
            ' Runs the sales form's search for the code; an empty `ventas.lblfind` afterwards
            ' means no product was found.
            ventas.BuscaporinVentas(Mydata(1))
            ventas.txtcant.Text = 1
            lbladd.Text = ""
            If ventas.lblfind.Text = "" Then
                Exit Sub
            End If
            ' Shows at most 50 characters of the description, followed by the currency and the
            ' price formatted with `decTot` decimals.
            lblfind.Text = Strings.Left(ventas.lblfind.Text, 50) & "... " & Mone.ToString & " " & My_Formati(ventas.cmbprecio.Text, decTot, 1)
            If ventas.lblfind.Text <> Nothing Then
                ' Weighted items are sold by reading the scale when one is enabled; otherwise the
                ' quantity is entered by hand.
                If hBalBool = True And ventas.lblfindtipo.Text = "KG" Then
                    ventas.txtcant.Enabled = False
                    Dim tmp As String = BalanzaNumber()

                    ' `BalanzaNumber` returns "X" on a communication error and an empty string on
                    ' a timeout; each case stops with a message.
                    If tmp = "X" Then
                        MsgBox("¡Error en la comunicación con la Balanza!", MsgBoxStyle.Exclamation, "Error en Comunicación")
                        Exit Sub
                    End If

                    If tmp = "" Then
                        MsgBox("Tiempo de respuesta agotado para la solicitud." & vbNewLine & _
                               "Verificar que la balanza este encendida." & vbNewLine & _
                               "Verificar la conexión Balanza-PC.", MsgBoxStyle.Critical, "Error")
                        Exit Sub
                    End If
                    ventas.txtcant.Text = tmp
                    ' A zero weight aborts the sale, so `EmuleTxtCant` is never called with an
                    ' empty scale.
                    If ventas.txtcant.Text = 0 Then
                        MsgBox("¡No hay Peso en la balanza!", MsgBoxStyle.Exclamation, "Peso en Cero")
                        Exit Sub
                    End If
                    ' The weight already sits in `ventas.txtcant`, so the line is added straight
                    ' away without using Button1.
                    ventas.EmuleTxtCant()
                    lblfind.Text = ventas.lblfind.Text
                Else
                    ' For unit items, the quantity starts at 1 and the plus, minus and confirm
                    ' buttons wait for the user.
                    txtcant.Text = 1
                    txtcant.Enabled = True
                    Button1.Enabled = True
                    Button2.Enabled = True
                    Button3.Enabled = True
                    txtcant.Focus()
                End If
            End If
        End If

    End Sub
    Private Sub BtnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBack.Click
        Me.Close()
        Me.Dispose()
        MOstrarSoloDepart()
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Restores the caption of the sales form's department button before this picker closes.
        ventas.btndeparta.Text = "Depart."
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The quantity buttons do nothing until a product has been found and shown.
        If lblfind.Text = "" Then
            Exit Sub
        End If
        ' Non-numeric input is first reset to 1; for example, "abc" becomes 1 and stays 1, because
        ' the minimum is 1.
        If Not IsNumeric(txtcant.Text) Then
            txtcant.Text = 1
        End If
        If Val(txtcant.Text) > 1 Then
            txtcant.Text -= 1
        End If
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If lblfind.Text = "" Then
            Exit Sub
        End If
        ' Non-numeric input resets to 1, and the increment stops at 1000, so 999 becomes 1000 and
        ' 1000 stays 1000.
        If Not IsNumeric(txtcant.Text) Then
            txtcant.Text = 1
        End If
        If Val(txtcant.Text) < 1000 Then
            txtcant.Text += 1
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If lblfind.Text = "" Then
            Exit Sub
        End If

        ' Only a quantity of at least 1 is passed to the sales form; lower values are ignored.
        If Val(txtcant.Text) >= 1 Then
            ventas.txtcant.Text = txtcant.Text
            ' After adding the line, the panel returns to its idle state. Clearing `lblfind` makes
            ' the quantity buttons inactive until the next product is picked.
            ventas.EmuleTxtCant()
            txtcant.Text = 1
            txtcant.Enabled = False
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            lblfind.Text = ""
        Else
            Exit Sub
        End If
    End Sub
End Class
