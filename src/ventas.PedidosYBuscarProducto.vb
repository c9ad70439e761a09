' Implements the sales form's order-line loading and product lookup. GetAllCmdsOrders and
' SetChangeStateCmds select `npedido` rows by the same table, type and account filter: one copies
' pending rows into dbchanges, the other marks them with lcmdr='i' so they stop matching. Enter in
' txtsearch runs a lookup that fills the lblfind* labels, price combo and ct1–ct3. Control then
' goes to the price combo, the quantity box, the scale, or straight to EmuleTxtCant with quantity
' 1. All queries share the form-level CoN, myCommand, myAdapter and myData, so parameters are
' cleared after each use.
Imports MySql.Data.MySqlClient

Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps the first letter of lbltipo to ltipoi: M→0, B→1, D→3, anything else →2. Returns True
    ''' only when at least one row was loaded; it returns False on a failed connection, an empty
    ''' result or an exception.
    ''' </summary>
    Private Function GetAllCmdsOrders(ByVal nmesa As Integer, ByVal incta As Integer) As Boolean
        eLocal_inicia(dbchanges)
        ' Cleared before any query so that a False result always leaves dbchanges empty rather
        ' than holding rows from an earlier table.
        dbchanges.Rows.Clear()
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return False
        Dim scnd As String = ""
        Dim vs As String = Strings.Left(lbltipo.Text, 1)
        Dim sct As String = ""
        Dim inTp As Integer
        If vs = "M" Then
            inTp = 0
            ' The account is one-based here and zero-based in the table: incta 2 filters lcuenta =
            ' 1, while incta 0 adds no account filter and loads every account.
            If incta > 0 Then sct = " and lcuenta =" & incta - 1 & ""
        ElseIf vs = "B" Then
            inTp = 1
            If incta > 0 Then sct = " and lcuenta =" & incta - 1 & ""
        ElseIf vs = "D" Then
            inTp = 3
        Else
            inTp = 2
            ' Only type 2 rows are restricted to the current user, comparing the first 50
            ' characters of lempty with the first 50 of YoSoy.
            scnd = " and LEFT(lempty,50)=@yosoy"
        End If
        Try
            myData = New DataTable
            myCommand.Connection = CoN
            ' nmesa, inTp and the account are integers concatenated into the SQL; only the YoSoy
            ' value travels as a parameter.
            myCommand.CommandText = "select * FROM npedido where lmesa=" & nmesa & " and ltipoi=" & inTp & sct & " and lcmd > 0 and lcmdr <>'i'" & scnd & ";"
            myCommand.Parameters.Clear()
            ' The parameter is added in every case, but the database uses it only when scnd
            ' contains @yosoy.
            myCommand.Parameters.AddWithValue("@yosoy", Strings.Left(YoSoy, 50))
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            myCommand.Parameters.Clear()

            If myData.Rows.Count = 0 Then CN_Close(CoN) : Return False
            'con datos
            For i As Integer = 0 To myData.Rows.Count - 1
                ' Argument order must match the column order of dbchanges. Price and subtotal are
                ' reformatted to two decimals, e.g. 12.5 becomes "12.50", after
                ' Reemplazardecimales adapts the decimal separator so CDbl can parse it.
                dbchanges.Rows.Add(Reemplazardecimales(myData.Rows(i).Item("lcant").ToString), myData.Rows(i).Item("lcode").ToString, _
                    myData.Rows(i).Item("ldescribe").ToString, Format(CDbl(Reemplazardecimales(myData.Rows(i).Item("lprecio").ToString)), "0.00"), _
                    Format(CDbl(Reemplazardecimales(myData.Rows(i).Item("lsubtotal").ToString)), "0.00"), myData.Rows(i).Item("liva").ToString, _
                    myData.Rows(i).Item("lmedida").ToString, myData.Rows(i).Item("ldeparta").ToString, myData.Rows(i).Item("lden").ToString, _
                    Reemplazardecimales(myData.Rows(i).Item("lcosto").ToString), myData.Rows(i).Item("lcmd").ToString, _
                    myData.Rows(i).Item("lcmdr").ToString, myData.Rows(i).Item("lcont1").ToString, myData.Rows(i).Item("lcont2").ToString, _
                    myData.Rows(i).Item("lcont3").ToString, myData.Rows(i).Item("lmsg").ToString)
            Next
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN) : Return False
        End Try
    End Function
    '---------------------------------------------------------------------
    Private Function SetChangeStateCmds(ByVal nmesa As Integer, ByVal lcta As Integer) As Integer
        Dim vs As String = Strings.Left(lbltipo.Text, 1)
        Dim sctd As String = ""
        Dim inTp As Integer
        If vs = "M" Then
            inTp = 0
            If lcta > 0 Then sctd = " and lcuenta =" & lcta - 1 & ""
        ElseIf vs = "B" Then
            inTp = 1
            If lcta > 0 Then sctd = " and lcuenta =" & lcta - 1 & ""
        ElseIf vs = "D" Then
            inTp = 3
        Else
            inTp = 2
        End If

        ' Type 2 ignores the account and filters by user instead, writing YoSoy directly into the
        ' statement rather than as a parameter.
        If inTp = 2 Then
            Return If(CrearVarios("UPDATE npedido SET lcmdr='i' where lmesa=" & nmesa & " and ltipoi=" & inTp & " and lcmd > 0 and lcmdr <>'i' and LEFT(lempty,50)='" & Strings.Left(YoSoy, 50) & "';"), -1, 0)
        Else
            Return If(CrearVarios("UPDATE npedido SET lcmdr='i' where lmesa=" & nmesa & " and ltipoi=" & inTp & sctd & " and lcmd > 0 and lcmdr <>'i';"), -1, 0)
        End If
    End Function
    '------------------------------------------------------------------------------

    Private Sub txtsearch_GotFocus(sender As Object, e As EventArgs) Handles txtsearch.GotFocus
        ' Resets elan, which txtcant_GotFocus sets to 2.
        elan = 0
        txtsearch.SelectionStart = 0
        ' Selecting the whole text lets the next scanned or typed code replace the previous one.
        txtsearch.SelectionLength = Len(txtsearch.Text)
        If txtsearch.Enabled Then txtsearch.BackColor = Color.LightGreen
    End Sub

    Private Sub txtsearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtsearch.KeyPress
        ' Only Enter triggers a lookup; other keys type normally.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If txtsearch.Text = "" Then Exit Sub
            ' Apostrophes are removed from the code before it is searched.
            txtsearch.Text = Replace(txtsearch.Text, "'", "")


            ' Scale-printed barcodes are recognised only when the scale code option is on, scale
            ' mode is checked and the text has 13 or more characters; such codes carry the weight
            ' inside them.
            If hCodiBool And ModoBalanzaToolStripMenuItem.CheckState = CheckState.Checked And Len(txtsearch.Text) > 12 Then
                Atacbalanza() : Exit Sub
            Else
                '---------------------------------------------------------------------------
                If Not BuscaporinVentas(txtsearch.Text) Then Exit Sub
                ' When a price choice is possible, focus moves to the combo and the item is added
                ' from there.
                If cmbprecio.Enabled Then cmbprecio.Focus() : Exit Sub
                ' Weighed products with a connected scale skip manual entry: the quantity box is
                ' locked, Tag set to 1, and the item is added only if deBalanza succeeds.
                If hBalBool And lblfindtipo.Text = "KG" Then
                    If txtcant.Enabled Then txtcant.Enabled = False : txtcant.Tag = 1
                    If deBalanza() Then EmuleTxtCant()
                    Exit Sub
                End If
                ' With the quantity box enabled, txtcant_KeyPress finishes the entry when Enter is
                ' pressed there.
                If txtcant.Enabled Then txtcant.Focus() : Exit Sub
                '---------------------------------------------------------------------------
                If lblfind.Text = Nothing Then Exit Sub
                ' Reached when no other step took over; the found item is added with quantity 1.
                txtcant.Text = 1
                EmuleTxtCant()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mid takes a start position and a length, so codiDesde/CodiHasta and PesoDesde/PesoHasta are
    ''' start and length pairs, not start and end.
    ''' </summary>
    Private Sub Atacbalanza()
        Dim scbr As String = Mid(txtsearch.Text, codiDesde, CodiHasta)
        Dim scpr As String = Mid(txtsearch.Text, PesoDesde, PesoHasta)
        ' A comma is inserted before the last three digits, e.g. weight digits "01250" become
        ' "01,250", read as 1.25 where the comma is the decimal separator.
        scpr = Strings.Left(scpr, Val(scpr.Length) - 3) & "," & Strings.Right(scpr, 3)
        ' A non-numeric weight leaves txtsearch unchanged and adds nothing.
        If Not IsNumeric(scpr) Then Exit Sub

        txtsearch.Text = scbr
        ' The lookup result is not checked. If the code is unknown, lblfindtipo is cleared, so the
        ' next line does nothing.
        BuscaporinVentas(txtsearch.Text)
        ' The extracted weight becomes the quantity and the box is disabled so it cannot be edited
        ' before the item is added.
        If lblfindtipo.Text = "KG" Then txtcant.Text = CDbl(scpr) : txtcant.Enabled = False : EmuleTxtCant()
    End Sub
    '------------------------------------------------------------------------------
    Private Sub txtcant_GotFocus(sender As Object, e As EventArgs) Handles txtcant.GotFocus
        ' Selecting the whole quantity lets the cashier overwrite it directly.
        txtcant.SelectionStart = 0
        txtcant.SelectionLength = Len(txtcant.Text)
        elan = 2  ''para que se trague el enter.
        If txtcant.Enabled Then txtcant.BackColor = Color.LightGreen
    End Sub
    ''' <summary>
    ''' Searches productos for an exact pcode match and loads the result into the form's labels.
    ''' Later steps read those labels to add the item, including the unit in lblfindtipo and the
    ''' description in lblfind.
    ''' </summary>
    Friend Function BuscaporinVentas(ByVal bfind As String) As Boolean
        ' Return Nothing in a Boolean function yields False, so callers treat the delivery lock
        ' like a failed lookup.
        If Isdelivery Then MsgBox("¡Existe un Bloqueo hasta que se confirme la entrega del despacho!", MsgBoxStyle.Exclamation, "Esperando Confirmación de Entrega") : Return Nothing
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return False
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select pcode, pdescribe, pdepaid, pdepartamento, pproid, pproveedor, pextras, pcosto, pventa1, pporc1, pventa2, pporc2, pcmd, pden, pmedida, piva, pexiste, pncombo, pncombo1, pncombo2, pcont1, pcont2, pcont3, ptipcont1, ptipcont2, ptipcont3, pmoneydif from productos where pcode =@bfind;"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bfind", bfind)
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            myCommand.Parameters.Clear()
            If myData.Rows.Count > 0 Then
                LBLCODIGO.Text = myData.Rows(0).Item("pcode").ToString
                lblfind.Text = myData.Rows(0).Item("pdescribe").ToString
                lbldepartamento.Text = myData.Rows(0).Item("pdepartamento").ToString
                ' Non-taxpayer sales show every product as "EXENTO" regardless of its piva value.
                If IsContribuyente Then
                    lblfindiva.Text = myData.Rows(0).Item("piva").ToString.ToUpper
                Else
                    lblfindiva.Text = "EXENTO"
                End If
                lblfindtipo.Text = myData.Rows(0).Item("pmedida").ToString
                ' Stock is rounded to three decimals, enough for weighed units.
                lblfindexiste.Text = Reemplazardecimales(Math.Round(CDbl(myData.Rows(0).Item("pexiste").ToString()), 3))
                lblfindcosto.Text = Reemplazardecimales(myData.Rows(0).Item("pcosto").ToString)
                lblfindCmd.Text = Val(myData.Rows(0).Item("pcmd").ToString)
                lblfindDen.Text = Val(myData.Rows(0).Item("pden").ToString)
                ' When pden is 1 the stock figure is replaced by "~".
                If lblfindDen.Text = "1" Then lblfindexiste.Text = "~"
                lblfindtipo.Text = myData.Rows(0).Item("pmedida").ToString
                ' Zero or negative sale prices become 0. Both prices are then passed through
                ' PriceInDifMoneyUP with the product's pmoneydif value.
                If CDbl(myData.Rows(0).Item("pventa1").ToString) > 0 Then iPrecio1 = CDbl(Reemplazardecimales(myData.Rows(0).Item("pventa1").ToString)) Else iPrecio1 = 0
                If CDbl(myData.Rows(0).Item("pventa2").ToString) > 0 Then iPrecio2 = CDbl(Reemplazardecimales(myData.Rows(0).Item("pventa2").ToString)) Else iPrecio2 = 0
                lblotracambia.Text = Val(myData.Rows(0).Item("pmoneydif").ToString)
                iPrecio1 = PriceInDifMoneyUP(iPrecio1, Val(lblotracambia.Text))
                iPrecio2 = PriceInDifMoneyUP(iPrecio2, Val(lblotracambia.Text))
                cmbprecio.Items.Clear()
                ' Only positive prices are offered in the combo. The default is price 1, or price
                ' 2 when PredBs2 is set and price 2 exists.
                If iPrecio1 > 0 Then cmbprecio.Items.Add(iPrecio1)
                If iPrecio2 > 0 Then cmbprecio.Items.Add(iPrecio2)
                cmbprecio.Text = iPrecio1
                If PredBs2 And iPrecio2 > 0 Then cmbprecio.Text = iPrecio2

                ' Each ct label gets a name column as text and the matching pcont value as its
                ' Tag.
                ct1.Text = myData.Rows(0).Item("pncombo").ToString
                ct1.Tag = Val(myData.Rows(0).Item("pcont1").ToString)
                ct2.Text = myData.Rows(0).Item("pncombo1").ToString
                ct2.Tag = Val(myData.Rows(0).Item("pcont2").ToString)
                ct3.Text = myData.Rows(0).Item("pncombo2").ToString
                ct3.Tag = Val(myData.Rows(0).Item("pcont3").ToString)

                DisplayLCD(lblfind.Text.ToUpper, Mone.ToString & " " & cmbprecio.Text)
                Try
                    ' A missing or unreadable image leaves the picture box empty instead of
                    ' failing the lookup.
                    pbimage1.Image = Returnimage(bfind, RGlobaL & Empfolder & "Data\", ".jpg")
                Catch ex As Exception
                    pbimage1.Image = Nothing
                End Try
                Return True
            Else
                ' Every lookup label is cleared so a stale product cannot be added after a failed
                ' search; the display returns to the table and running total.
                LBLCODIGO.Text = ""
                lblfind.Text = ""
                lbldepartamento.Text = ""
                lblfindiva.Text = ""
                lblfindtipo.Text = ""
                lblfindexiste.Text = ""
                lblfindcosto.Text = ""
                lblfindCmd.Text = ""
                lblfindDen.Text = ""
                cmbprecio.Text = ""
                lblotracambia.Text = 0
                ct1.Text = "" : ct1.Tag = ""
                ct2.Text = "" : ct2.Tag = ""
                ct3.Text = "" : ct3.Tag = ""
                pbimage1.Image = Nothing
                DisplayLCD(lbltipo.Text.ToUpper & " - " & lbltable.Text, Mone.ToString & " " & lbltotalVenta.Text)
                MsgBox("¡Codigo No Registrado!", MsgBoxStyle.Exclamation, "Codigo Incorrecto")
                txtsearch.Focus()
                Return False
            End If
        Catch ex As Exception
            ' Clearing lblfind means the later `lblfind.Text = Nothing` checks stop any add after
            ' an error.
            lblfind.Text = ""
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            CN_Close(CoN) : Return False
        End Try
    End Function
    ''' <summary>
    ''' Does the same lookup over the servicios table. Stock is fixed at 0, lblfindDen is always 5,
    ''' lblambitoservicio receives sambito, and the ct fields are always cleared.
    ''' </summary>
    Friend Function BuscaporinServicios(ByVal bfind As String) As Boolean
        If Isdelivery Then MsgBox("¡Existe un Bloqueo hasta que se confirme la entrega del despacho!", MsgBoxStyle.Exclamation, "Esperando Confirmación de Entrega") : Return Nothing
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return False
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select scode, sdescribe, sdepartamento, scosto, sventa1, sporc1, sventa2, sporc2, sventa3, sporc3, sventa4, " & _
                                "sporc4, smedida, siva, scmd,sserialchk, semptychk, ssalidasx, stotalsalidas, stotalsalidas2, sfechav, sdescuenta, scomision, smoneydif, sambito "
        myCommand.CommandText &= "FROM servicios where scode =@bfind "
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bfind", bfind)
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            myCommand.Parameters.Clear()
            If myData.Rows.Count > 0 Then
                LBLCODIGO.Text = myData.Rows(0).Item("scode").ToString
                lblfind.Text = myData.Rows(0).Item("sdescribe").ToString
                lbldepartamento.Text = myData.Rows(0).Item("sdepartamento").ToString
                If IsContribuyente Then
                    lblfindiva.Text = myData.Rows(0).Item("siva").ToString.ToUpper
                Else
                    lblfindiva.Text = "EXENTO"
                End If
                lblfindtipo.Text = myData.Rows(0).Item("smedida").ToString
                lblfindexiste.Text = 0
                lblfindcosto.Text = Reemplazardecimales(myData.Rows(0).Item("scosto").ToString)
                lblfindCmd.Text = Val(myData.Rows(0).Item("scmd").ToString)
                lblfindDen.Text = 5
                ' Val reduces a missing or non-numeric sambito to 0.
                lblambitoservicio.Text = Val(myData.Rows(0).Item("sambito").ToString)
                If lblfindDen.Text = "1" Then lblfindexiste.Text = "~"
                lblfindtipo.Text = myData.Rows(0).Item("smedida").ToString
                If CDbl(myData.Rows(0).Item("sventa1").ToString) > 0 Then iPrecio1 = CDbl(Reemplazardecimales(myData.Rows(0).Item("sventa1").ToString)) Else iPrecio1 = 0
                If CDbl(myData.Rows(0).Item("sventa2").ToString) > 0 Then iPrecio2 = CDbl(Reemplazardecimales(myData.Rows(0).Item("sventa2").ToString)) Else iPrecio2 = 0
                lblotracambia.Text = Val(myData.Rows(0).Item("smoneydif").ToString)
                iPrecio1 = PriceInDifMoneyUP(iPrecio1, Val(lblotracambia.Text))
                iPrecio2 = PriceInDifMoneyUP(iPrecio2, Val(lblotracambia.Text))
                cmbprecio.Items.Clear()
                If iPrecio1 > 0 Then cmbprecio.Items.Add(iPrecio1)
                If iPrecio2 > 0 Then cmbprecio.Items.Add(iPrecio2)
                cmbprecio.Text = iPrecio1
                If PredBs2 And iPrecio2 > 0 Then cmbprecio.Text = iPrecio2

                ct1.Text = "" : ct1.Tag = ""
                ct2.Text = "" : ct2.Tag = ""
                ct3.Text = "" : ct3.Tag = ""

                DisplayLCD(lblfind.Text.ToUpper, Mone.ToString & " " & cmbprecio.Text)
                Try
                    pbimage1.Image = Returnimage(bfind, RGlobaL & Empfolder & "Data\", ".jpg")
                Catch ex As Exception
                    pbimage1.Image = Nothing
                End Try
                Return True
            Else
                LBLCODIGO.Text = ""
                lblfind.Text = ""
                lbldepartamento.Text = ""
                lblfindiva.Text = ""
                lblfindtipo.Text = ""
                lblfindexiste.Text = ""
                lblfindcosto.Text = ""
                lblfindCmd.Text = ""
                lblfindDen.Text = ""
                lblambitoservicio.Text = ""
                cmbprecio.Text = ""
                lblotracambia.Text = 0
                ct1.Text = "" : ct1.Tag = ""
                ct2.Text = "" : ct2.Tag = ""
                ct3.Text = "" : ct3.Tag = ""
                DisplayLCD(lbltipo.Text.ToUpper & " - " & lbltable.Text, Mone.ToString & " " & lbltotalVenta.Text)
                MsgBox("¡Codigo No Registrado!", MsgBoxStyle.Exclamation, "Codigo Incorrecto")
                txtsearch.Focus()
                Return False
            End If
        Catch ex As Exception
            lblfind.Text = ""
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            CN_Close(CoN) : Return False
        End Try
    End Function
    ''' <summary>
    ''' Filters quantity keys and finishes the entry on Enter. Setting KeyChar to ChrW(0) discards
    ''' the key.
    ''' </summary>
    Private Sub txtcant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcant.KeyPress
        ' Units ("UNI") accept only digits, Backspace and Enter, so no fractional quantity can be
        ' typed.
        If lblfindtipo.Text = "UNI" Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter)
                    'LogicaNumerica
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            ' Either separator key is replaced by the character Cambiadecimales returns, so both
            ' keys produce the same decimal mark.
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                    'LogicaNumerica
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Weighed products read the scale as on the search path rather than using what was
            ' typed.
            If hBalBool And lblfindtipo.Text = "KG" Then
                If txtcant.Enabled Then txtcant.Enabled = False : txtcant.Tag = 1
                If deBalanza() Then EmuleTxtCant()
            Else
                ' An empty quantity defaults to 1, and nothing is added unless a product is loaded
                ' in lblfind.
                If txtcant.Text = "" Then txtcant.Text = 1
                If lblfind.Text = Nothing Then Exit Sub
                EmuleTxtCant()
            End If
        End If
    End Sub
End Class
