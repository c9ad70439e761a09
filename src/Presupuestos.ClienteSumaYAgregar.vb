' Runs the budget-quote form: it finds a client by tax ID or ID, builds line items from product or
' service entries, and keeps the totals labels current. LOcalClientes fills the shared myData
' table and charg copies its first row into the client fields. Entry goes search box, price, then
' quantity; Enter in the quantity box calls EmuleTxtCant, which validates and then calls add. add
' appends a row to the grid db1 and calls autosumaFac. autosumaFac recomputes every total from the
' grid, so the labels stay in step with the rows.
Imports System.Data
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.ServiceModel

Partial Public Class Presupuestos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An empty search or a False result from ConectaLe returns at once and leaves the client
    ''' fields as they are.
    ''' </summary>
    Friend Sub LOcalClientes(bfind As String, op As Boolean)
        If bfind = "" Then Exit Sub
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Sub
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.Parameters.Clear()
        ' With op True the match is on crif with hyphens and dots removed on both sides, so an
        ' input of "V-12.345" and a stored "V12345" both compare as "V12345". Otherwise the match
        ' is on cid.
        If op = True Then
            myCommand.CommandText = "select cid, crif, cnombre, cdireccion, ctelefono, ccorreo, cdeuda, ciafavor, cidvende,cvende1, cestado, civendefijo, cpagado, caplicaiva, cvendesimp from clientes where replace(REPLACE(crif,'-',''),'.','') = @bfind;"
            myCommand.Parameters.AddWithValue("@bfind", Trim(Replace(Replace(bfind, "-", ""), ".", "")))
        Else
            myCommand.CommandText = "select cid, crif, cnombre, cdireccion, ctelefono, ccorreo, cdeuda, ciafavor, cidvende,cvende1, cestado, civendefijo, cpagado, caplicaiva, cvendesimp from clientes where cid = @bfind;"
            myCommand.Parameters.AddWithValue("@bfind", Trim(bfind))
        End If

        myAdapter.SelectCommand = myCommand
        Try
            ' A result with no rows and a failed query both clear the client fields through
            ' charg(False). When several rows match, charg uses only the first.
            myAdapter.Fill(myData)
            If myData.Rows.Count = 0 Then
                charg(False)
            Else
                charg(True)
            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            charg(False)
        End Try
    End Sub

    ''' <summary>
    ''' The False branch resets the client area, with lblidcl set to 0 as the "no client" value. The
    ''' True branch reads row 0 of myData, so LOcalClientes must fill myData before this is called.
    ''' </summary>
    Private Sub charg(byuno As Boolean)
        If byuno = False Then
            lblinforma.Text = ""
            tx1.Clear()
            lblidcl.Text = 0
            tx3.Clear()
            tx4.Clear()
            lblemail.Text = Nothing
            chkagente.CheckState = CheckState.Unchecked
            chkfacturalibre.CheckState = CheckState.Unchecked
        Else
            lblinforma.Text = "¡Encontrado *..!)"
            tx1.Text = myData.Rows(0).Item("cnombre").ToString.ToUpper
            lblidcl.Text = myData.Rows(0).Item("Cid").ToString.ToUpper

            tx3.Text = myData.Rows(0).Item("cdireccion").ToString.ToUpper
            tx4.Text = myData.Rows(0).Item("ctelefono").ToString
            lblemail.Text = myData.Rows(0).Item("ccorreo").ToString.ToLower
            ' Val turns the stored flag into a CheckState value: 0 is Unchecked, 1 is Checked and
            ' 2 is Indeterminate.
            chkagente.CheckState = Val(myData.Rows(0).Item("caplicaiva").ToString)
            chkfacturalibre.CheckState = Val(myData.Rows(0).Item("cvendesimp").ToString)
        End If
    End Sub

    ''' <summary>
    ''' Splits each row's line amount (column 4) into one bucket per tax class (column 5). Any class
    ''' other than IVA1–IVA3, including EXENTO, goes into the untaxed bucket. It also sums quantity
    ''' (column 0) and column 11.
    ''' </summary>
    Friend Sub autosumaFac()
        Dim sumabruto As Double = 0
        Dim sumabruto1 As Double = 0
        Dim sumabruto2 As Double = 0
        Dim sumabruto3 As Double = 0
        Dim kantidad As Double = 0
        Dim impot1 As Double = 0
        Dim impot2 As Double = 0
        Dim impot3 As Double = 0
        Dim sumebruto As Double = 0
        Dim sumecosto As Double = 0
        Dim veantes As Double
        If IsContribuyente = True Then lbliva.Text = Iva1 & " %"
        For i As Int16 = 0 To db1.Rows.Count - 1
            veantes = 0
            ' A non-numeric amount counts as 0, so a blank cell does not stop the sum.
            If IsNumeric(db1.Item(4, i).Value) = True Then veantes = db1.Item(4, i).Value
            If db1.Item(5, i).Value = "IVA1" Then
                sumabruto1 += veantes
            ElseIf db1.Item(5, i).Value = "IVA2" Then
                sumabruto2 += veantes
            ElseIf db1.Item(5, i).Value = "IVA3" Then
                sumabruto3 += veantes
            Else
                sumabruto += veantes
            End If
            If IsNumeric(db1.Item(0, i).Value) = True Then sumebruto += db1.Item(0, i).Value
            If IsNumeric(db1.Item(11, i).Value) = True Then sumecosto += db1.Item(11, i).Value
        Next
        If IsNumeric(lblprr.Text) = False Then lblprr.Text = 0
        ' The check holds only when the IVA2, IVA3 and untaxed buckets add to zero. In that case a
        ' single rate is shown; otherwise the label reads "Var. %".
        If sumabruto1 = sumabruto1 + sumabruto2 + sumabruto3 + sumabruto Then
            lbliva.Text = Format(Iva1, "00") & " %"
            If IsContribuyente = True Then lbliva.Text = Format(Iva1, "00") & " %"
        Else
            lbliva.Text = "Var. %"
        End If
        ' The rate is a percent, so a rate of 16 gives 0.16 and a rate of 12.5 gives 0.125.
        impot1 = sumabruto1 * Iva1 / 100
        impot2 = sumabruto2 * Iva2 / 100
        impot3 = sumabruto3 * Iva3 / 100
        lblb1.Text = sumabruto1
        lblb2.Text = sumabruto2
        lblb3.Text = sumabruto3
        lblb4.Text = sumabruto
        lbli1.Text = impot1
        lbli2.Text = impot2
        lbli3.Text = impot3
        lbltotcosto.Text = Math.Round(sumecosto, decTot)
        ' Example: one IVA1 row of 100 at Iva1 = 16 gives a subtotal of 100, taxes of 16 and a
        ' total of 116.
        Me.LBLSUBtotal.Text = My_Formati(sumabruto1 + sumabruto2 + sumabruto3 + sumabruto, decTot, 1)
        lblimpuestos.Text = My_Formati(impot1 + impot2 + impot3, decTot, 1)
        ' The retention is taken from the formatted taxes label. With taxes of 16 and
        ' MeRetienenIVA of 75 it is 16 × 75 / 100 = 12.
        If chkagente.CheckState = CheckState.Checked And MyCodeCountry = 862 Then
            lblivaret.Text = Math.Round((lblimpuestos.Text * MeRetienenIVA) / 100, decTot)
            lblislr.Text = 0
        End If
        ' The total is the sum of the two formatted labels, read back with CDbl. It therefore uses
        ' the values rounded to decTot.
        lbltotalventa.Text = My_Formati(CDbl(LBLSUBtotal.Text) + CDbl(lblimpuestos.Text), decTot, 1)
        lblrenglon.Text = db1.Rows.Count
        lbltotalarticulos.Text = Math.Round(sumebruto, 3)
        ' When the form's currency differs from Mone, the same total is shown with that currency's
        ' label; no rate is applied here.
        If lblmoneda.Text <> Mone.ToString() Then
            lblhidemone.Visible = True
            lblhidemone.Text = lblmoneda.Text & " " & Math.Round(0.0 + lbltotalventa.Text, decTot)
        Else
            lblhidemone.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order, and the first failure shows a message and adds nothing. A service with
    ''' no code gets a placeholder code, description and unit, so it can be added without a
    ''' catalogue search.
    ''' </summary>
    Private Sub EmuleTxtCant()
        If lbltipe1.Text = "Servicios" Then
            If lblsearch.Text = "" Then
                lblsearch.Text = "Servicio"
                px2.Text = "SERVICIO"
                pxtipo.Text = "UNI"
            End If
        End If
        If lblsearch.Text = "" Then Exit Sub
        If px1.Text = "" Then
            MsgBox("¡No hay Ningún producto seleccionado!", MsgBoxStyle.Exclamation, "Datos Incorectos")
            Exit Sub
        End If
        If IsNumeric(txtprecio.Text) = False Then
            MsgBox("¡Precio Invalido!", MsgBoxStyle.Exclamation, "Precio Incorrecto")
            Exit Sub
        End If
        If IsNumeric(txtcant.Text) = False Then
            MsgBox("¡Cantidad Unidades Incorrecta!", MsgBoxStyle.Exclamation, "Cantidad Incorrecto")
            Exit Sub
        Else
            If txtcant.Text = Nothing Then
                txtcant.Text = 1
            End If
        End If
        ' After Reemplazardecimales rewrites the text it is parsed again, because the rewritten
        ' text must still be numeric before CDbl runs below.
        txtprecio.Text = Reemplazardecimales(txtprecio.Text)
        If IsNumeric(txtprecio.Text) = False Then
            MsgBox("¡Precio Invalido!", MsgBoxStyle.Exclamation, "Precio Incorrecto")
            Exit Sub
        End If
        txtcant.Text = Reemplazardecimales(txtcant.Text)
        If IsNumeric(txtcant.Text) = False Then
            MsgBox("¡Cantidad, Unidades Incorrecta!", MsgBoxStyle.Exclamation, "Cantidad Incorrecto")
            Exit Sub
        Else
            ' A quantity of 0 is treated as 1, so a row always has a positive quantity.
            If txtcant.Text = 0 Then
                txtcant.Text = 1
            End If
        End If
        ' A price below the item's cost in lblelcosto is refused. BlanquearAqui leaves lblelcosto
        ' at "0" so this comparison always has a number.
        If CDbl(txtprecio.Text) < CDbl(lblelcosto.Text) Then
            MsgBox("¡No hay margen de ganancia con este Precio!", MsgBoxStyle.Exclamation, "Precio Incorrecto")
            Exit Sub
        End If
        ' Stock is checked only for products. It is skipped when CheckBox2 is checked or when
        ' SinEx is True.
        If CheckBox2.CheckState = CheckState.Unchecked And lbltipe1.Text <> "Servicios" Then
            If CDbl(txtcant.Text) > CDbl(pxexist.Text) And SinEx = False Then
                MsgBox("¡No hay existencia suficiente para cubrir esta cantidad!", MsgBoxStyle.Exclamation, "Existencia insuficiente")
                Exit Sub
            End If
        End If
        ' Any tax class outside the four known ones becomes IVA1, so add always finds a rate for
        ' the row.
        If pxiva.Text = "IVA1" Then
        ElseIf pxiva.Text = "IVA2" Then
        ElseIf pxiva.Text = "IVA3" Then
        ElseIf pxiva.Text = "EXENTO" Then
        Else
            pxiva.Text = "IVA1"
        End If
        If IsNumeric(txtcant.Text) = False Then txtcant.Text = 0
        add((txtcant.Text))
        BlanquearAqui()
        txtsearch.Focus()
    End Sub

    ''' <summary>
    ''' Clears the item entry area after a row is added. pxexist and lblden end as 0 and lblelcosto
    ''' as "0", so the next numeric checks in EmuleTxtCant see a number rather than an empty string.
    ''' </summary>
    Private Sub BlanquearAqui()

        px1.Text = ""
        px2.Text = ""
        pxtipo.Text = ""
        pxexist.Text = ""
        pxiva.Text = ""
        txtprecio.Text = ""
        lblelcosto.Text = "0"
        txtsearch.Text = Nothing
        txtprecio.Items.Clear()
        pxexist.Text = 0
        iprecio2 = 0
        iprecio1 = 0
        lblsearch.Text = ""
        lblden.Text = 0
        lblrestringir.Text = ""
        txtcant.Text = ""
    End Sub

    ''' <summary>
    ''' Picks the rate from the tax class; EXENTO uses Iva4 and any other class uses 0. The typed
    ''' price is rounded to decRen before the tax-inclusive division.
    ''' </summary>
    Friend Sub add(cuantos As Double)
        Dim ivIva As Double
        Dim CuantosServi As Int16
        If pxiva.Text = "IVA1" Then
            ivIva = Iva1
        ElseIf pxiva.Text = "IVA2" Then
            ivIva = Iva2
        ElseIf pxiva.Text = "IVA3" Then
            ivIva = Iva3
        ElseIf pxiva.Text = "EXENTO" Then
            ivIva = Iva4
        Else
            ivIva = 0
        End If
        Dim sbrutu As Double = 0, vtot As Double = 0
        Dim ivaResul As Double = 0
        Dim VetaR As Double = 0
        ivaResul = Math.Round(0.0 + txtprecio.Text, decRen)
        ' With yesIva the typed price includes tax, so it is divided by one plus the rate,
        ' built the same way. At 16, "1.1600" reads as 1.16 and a price of 116 becomes 100.
        ' The stored unit price is therefore net.
        If yesIva = True Then ivaResul = Math.Round(ivaResul / (Val("1." & Replace(Replace(Format(ivIva, "00.00"), ",", ""), ".", ""))), decRen)
        ' Line amount and cost are unit value times quantity. For example, 3 units at a net 100
        ' give 300.
        sbrutu = Math.Round(ivaResul * cuantos, decRen)
        vtot = Math.Round(lblelcosto.Text * cuantos, decRen)
        If lbltipe1.Text = "Productos" Then
            If Val(lblden.Text) = 0 Then
                CuantosServi = 0
            ElseIf Val(lblden.Text) = 1 Then
                CuantosServi = 2
            End If
        ElseIf lbltipe1.Text = "Servicios" Then
            CuantosServi = 1
        End If
        ' Column order here is what autosumaFac reads back: 0 is quantity, 4 is line amount and 5
        ' is tax class.
        db1.Rows.Add(cuantos, lblsearch.Text, px1.Text, ivaResul, sbrutu, pxiva.Text, pxtipo.Text, px2.Text, lblden.Text, vtot, 0)
        txtcant.Clear()
        autosumaFac()
        Grid_Autoscrolling(db1)
    End Sub

    ''' <summary>
    ''' Enter on an empty tax-ID box clears the client. Otherwise it searches by the normalised tax
    ''' ID.
    ''' </summary>
    Private Sub tx2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tx2.KeyPress
        If e.KeyChar = Chr(13) Then
            If tx2.Text = "" Then
                lblinforma.Text = ""
                charg(False)
                Exit Sub
            End If
            lblinforma.Text = "Buscando ...)"
            LOcalClientes(tx2.Text, True)
            ' When no client was found the name box is still empty, so focus goes there for a new
            ' client to be typed; otherwise it jumps to the item search.
            If tx1.Text = Nothing Then
                tx1.Focus()
            Else
                txtsearch.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds the quantities (column 0) of rows whose code in column 1 equals bfind and whose column
    ''' 13 equals etipo. The Double sum is converted to Integer on return, which in VB rounds half
    ''' to even, so 2.5 returns 2 and 3.5 returns 4.
    ''' </summary>
    Public Overloads Function VerificarRestriccionSimple(bfind As String, etipo As Int16) As Integer
        Dim canteRESTR As Double
        If bfind = "" Then Return 0
        For i As Int16 = 0 To db1.Rows.Count - 1
            If db1.Item(1, i).Value = bfind And Val(db1.Item(13, i).Value) = etipo Then
                If IsNumeric(db1.Item(0, i).Value) = True Then canteRESTR += db1.Item(0, i).Value
            End If
        Next
        Return canteRESTR
    End Function

    ''' <summary>
    ''' Enter moves through the client fields in order: name, address, phone, then email.
    ''' </summary>
    Private Sub tx1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tx1.KeyPress
        If e.KeyChar = Chr(13) Then tx3.Focus()
    End Sub

    Private Sub tx3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tx3.KeyPress
        If e.KeyChar = Chr(13) Then tx4.Focus()
    End Sub

    Private Sub tx4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tx4.KeyPress
        If e.KeyChar = Chr(13) Then lblemail.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        BuscarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        AgregarClienteToolStripMenuItem.PerformClick()
    End Sub

    Private Sub txtsearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress
        If e.KeyChar = Chr(13) Then

            ' Apostrophes in the search text are changed to hyphens before the search helpers
            ' receive it.
            txtsearch.Text = Replace(txtsearch.Text, "'", "-")
            If lbltipe1.Text = "Productos" Then
                Dim LLenando As Boolean = BuscarPorProductos(txtsearch.Text)
                If LLenando = True Then txtprecio.Focus()
            Else
                ' When a service is not found, focus goes to px1 so a description can be typed by
                ' hand.
                Dim LLenando As Boolean = BuscarPorServicios(txtsearch.Text)
                If LLenando = True Then txtprecio.Focus() : Exit Sub
                px1.Focus()
            End If
        End If
    End Sub

    Private Sub px1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles px1.KeyPress
        If e.KeyChar = Chr(13) Then pxiva.Focus()
    End Sub

    ''' <summary>
    ''' Every key except Enter is suppressed, so the tax class can only be picked from the list
    ''' filled in Presupuestos_Load.
    ''' </summary>
    Private Sub pxiva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles pxiva.KeyPress
        Select Case Asc(e.KeyChar)
            Case CInt(Keys.Enter)
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then txtprecio.Focus()
    End Sub

    Private Sub txtprecio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio.GotFocus
        ' The clipboard is emptied each time the price box gets focus, so nothing copied earlier
        ' can be pasted into it.
        My.Computer.Clipboard.Clear()
    End Sub

    Private Sub txtcant_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcant.GotFocus
        txtcant.SelectionStart = 0
        txtcant.SelectionLength = Len(txtcant.Text)
    End Sub

    Private Sub txtcant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcant.KeyPress
        ' Units of type "UNI" accept only digits, Backspace and Enter. Other units also accept a
        ' decimal separator, after Cambiadecimales maps "." or ",".
        If pxtipo.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0" To "9", Chr(ConsoleKey.Backspace)
                Case Chr(ConsoleKey.Enter)
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            Select Case e.KeyChar

                Case "0" To "9", Chr(ConsoleKey.Backspace), Chr(13)

                Case ","

                Case "."

                Case Else
                    e.KeyChar = Chr(0)
            End Select

        End If
        ' Enter in the quantity box is the point where an item is validated and added.
        If e.KeyChar = Chr(13) Then
            EmuleTxtCant()
        End If
    End Sub

    Private Sub txtPRECIO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio.KeyPress
        ' Same filter as the quantity box for non-UNI units; Enter moves on to the quantity.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", Chr(ConsoleKey.Backspace), Chr(13)
            Case ","
            Case "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then txtcant.Focus()
    End Sub


    ''' <summary>
    ''' The tax-class list only offers rates above zero, and EXENTO is always added. When Iva1 is 0
    ''' or the user is not a contributor, the default class is EXENTO.
    ''' </summary>
    Private Sub Presupuestos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        eLocal_inicia(db1)
        Label35.Text = IVApais.ToString
        Label8.Text = "Total " & IVApais.ToString
        Label19.Text = IDpais.ToString
        Label14.Text = "Total con " & IVApais.ToString
        Label5.Text = "Total " & Mone.ToString
        Label7.Text = "Precio " & Mone.ToString
        lblrestringir.Text = ""
        If lblmoneda.Text = "" Then lblmoneda.Text = Mone.ToString
        pxiva.Items.Clear()
        If IsContribuyente = True Then
            If Iva1 > 0 Then
                pxiva.Items.Add("IVA1")
                pxiva.Text = "IVA1"
            Else
                pxiva.Text = "EXENTO"
            End If
            If Iva2 > 0 Then pxiva.Items.Add("IVA2")
            If Iva3 > 0 Then pxiva.Items.Add("IVA3")
            pxiva.Items.Add("EXENTO")
        Else
            pxiva.Text = "EXENTO"
            pxiva.Items.Add("EXENTO")
        End If

        ' ImpPres picks the quote layout index: "Tipo 2" gives 1, "Tipo 3" gives 2, and any other
        ' value gives 0.
        If ImpPres.ToString = "Tipo 2" Then
            selTipoPres(1)
        ElseIf ImpPres.ToString = "Tipo 3" Then
            selTipoPres(2)
        Else
            selTipoPres(0)
        End If
        lblpedido.Text = 0
        lblestado.Text = "Nuevo"
        Txtpedidito.Text = 0
        lblinforma.Text = ""
        Me.Text = "Presupuesto Nuevo"
        _localclear()
        mostrarFiles()
        tx2.Focus()

    End Sub

    Private Sub AgregarClienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgregarClienteToolStripMenuItem.Click
        ' Offers to save only for a new quote that has rows and no number yet. Answering No, or a
        ' failed save, leaves the current quote as it is. A successful save sets the state to
        ' "Nuevo Presupuesto", so the next click takes the Else branch without asking.
        If lblestado.Text = "Nuevo" And db1.RowCount > 0 And lblpedido.Text = 0 Then
            Dim guardo As Int16 = MsgBox("¿Desea guardar los cambios en el presupuesto actual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Presupuestos")
            If guardo = MsgBoxResult.Yes Then
                If GuardarPresup(db1, Val(lblpedido.Text)) = True Then
                    lblpedido.Text = 0
                    lblestado.Text = "Nuevo Presupuesto"
                    Txtpedidito.Text = 0
                    lblinforma.Text = ""
                    Me.Text = "Presupuesto Nuevo"
                    _localclear()
                    lockpanel(False)
                    tx2.Focus()
                End If
            End If
        Else
            lblpedido.Text = 0
            lblestado.Text = "Nuevo"
            Txtpedidito.Text = 0
            lblinforma.Text = ""
            Me.Text = "Presupuesto Nuevo"
            _localclear()
            lockpanel(False)
            tx2.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Opens the product finder or the service list, tagged with "Presupuestos" as the caller.
    ''' </summary>
    Private Sub BuscarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarToolStripMenuItem.Click
        txtprecio.Focus()
        If lbltipe1.Text = "Productos" Then
            Busqueda.lblllamada.Text = "Presupuestos"
            Busqueda.btnadd.Enabled = True
            Busqueda.TextBox1.Focus()
            Busqueda.Show()
        Else
            ListadoServicios.lblllamada.Text = "Presupuestos"
            ListadoServicios.Text = "Lista de Servicios"
            ListadoServicios.Show()
        End If
    End Sub
End Class
