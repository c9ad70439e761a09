' Sets up the sales form for one table, bar or delivery slot, handles clicks on its two grids of
' product shortcut buttons, and closes out the slot and its kitchen orders. The load handler
' builds grids A and B from the setup values, marks the slot as in use in the npide table, and
' sets the labels for currency, tax and accounts. Each grid button either edits its own label
' while inEdit is on, or looks up the product code in its label and takes a quantity from the
' scale or from the user. VSalir records the slot's state in main and calls EstructurarComanda
' when items remain. EstructurarComanda reads the pending order rows into dbchanges, prints or
' sends them for each of up to five printers, then calls SetChangeStateCmds.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Math

Imports TfhkaNet.IF
Imports TfhkaNet.IF.DLL


Partial Public Class ventas
    Inherits System.Windows.Forms.Form


    Private Sub ventas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Text = "Ventas (" & VipArea.ToString.ToUpper & ")"

        Dim Stiptxt As Font
        ' One bold 7-point font object is shared by every button in both grids.
        Stiptxt = New Font("Arial", 7, FontStyle.Bold)

        Label113.BackColor = MyColorDordaBex
        Panel1.BackColor = MyColorDordaBex
        Label17.Text = MesoneroName.ToString

        ' Called before the layout code, which reads CantColumnasA, CantLineasA, AltoColumnasA and
        ' their B counterparts.
        CargarSetupValues()

        Dim encon As Boolean
        Dim Schange As String
        Dim tipoI As Short
        Dim j As Integer, i As Integer

        CONF_LOCAL_open()

        ' Only the "Mesa" and "Barra" slots show the menu item for removing the waiter; any other
        ' slot type hides it.
        If lbltipo.Text = "Mesa" Or lbltipo.Text = "Barra" Then
            CambiarMesoneroToolStripMenuItem.Visible = True
            CambiarMesoneroToolStripMenuItem.Text = "Quitar " & MesoneroName.ToString() & " de " & lbltipo.Text
        Else
            CambiarMesoneroToolStripMenuItem.Visible = False
        End If

        '''Establece VisualPanel
        Dim Wpanel As Single
        ' Columns share 99 percent of the width equally. For example, 4 columns get 24.75 percent
        ' each. CantColumnasA must be above zero to give a usable width.
        Wpanel = 99 / CantColumnasA

        With tl1
            .RowStyles.Clear()
            .ColumnStyles.Clear()
            .ColumnCount = CantColumnasA

            For i = 0 To CantColumnasA - 1
                .ColumnStyles.Add(New ColumnStyle(SizeType.Percent, Wpanel))
            Next
            Dim Hpanel As Single
            Hpanel = CSng(AltoColumnasA)

            ' Rows have a fixed pixel height and do not stretch with the panel.
            .RowCount = CantLineasA
            For i = 0 To CantLineasA - 1
                .RowStyles.Add(New RowStyle(SizeType.Absolute, Hpanel))
            Next
        End With


        ' ReDim gives slots 0 to NbotonesA, but buttons fill only 1 to NbotonesA, so BotonA(0)
        ' stays Nothing. A 4 by 3 grid makes 12 buttons with tags 1 to 12. The TableLayoutPanel
        ' places them in creation order.
        NbotonesA = CantColumnasA * CantLineasA : ReDim BotonA(NbotonesA)
        For i = 1 To NbotonesA
            TipoButtonA = New Button()
            TipoButtonA.Parent = tl1
            ' Tag holds the button's index in BotonA, and the shared click handler reads it back
            ' from the sender.
            TipoButtonA.Tag = i
            TipoButtonA.Dock = DockStyle.Fill
            TipoButtonA.BackColor = Color.White
            TipoButtonA.ImageAlign = ContentAlignment.MiddleCenter
            TipoButtonA.FlatStyle = FlatStyle.Popup
            TipoButtonA.ForeColor = Color.DarkRed
            TipoButtonA.Font = Stiptxt
            TipoButtonA.TextAlign = ContentAlignment.MiddleCenter
            TipoButtonA.Visible = True
            TipoButtonA.Margin = New Padding(0, 0, 0, 0)
            AddHandler TipoButtonA.Click, AddressOf TipoButtonA_Click
            BotonA(i) = TipoButtonA
        Next i

        '''Establece VisualPanel B
        Wpanel = 99 / CantColumnasB
        ' The first row of tlleft gets its height from AnchoEspacioB before grid B is laid out.
        tlleft.RowStyles(0).Height = CSng(AnchoEspacioB)

        With tl2
            .RowStyles.Clear()
            .ColumnStyles.Clear()
            .ColumnCount = CantColumnasB

            Dim p As Integer
            For p = 0 To CantColumnasB - 1
                .ColumnStyles.Add(New ColumnStyle(SizeType.Percent, Wpanel))
            Next
            Dim Hpanel As Single
            Hpanel = CSng(AltoColumnasB)
            .RowCount = CantLineasB
            For p = 0 To CantLineasB - 1
                .RowStyles.Add(New RowStyle(SizeType.Absolute, Hpanel))
            Next
        End With


        ' Same indexing as grid A: BotonB(0) stays Nothing and tags run from 1 to NbotonesB.
        NbotonesB = CantColumnasB * CantLineasB : ReDim BotonB(NbotonesB)
        For j = 1 To NbotonesB
            TipoButtonB = New Button()
            TipoButtonB.Parent = tl2
            TipoButtonB.Tag = j
            TipoButtonB.Dock = DockStyle.Fill
            TipoButtonB.BackColor = Color.WhiteSmoke
            TipoButtonB.ImageAlign = ContentAlignment.MiddleCenter
            TipoButtonB.ForeColor = Color.DarkBlue
            TipoButtonB.Font = Stiptxt
            TipoButtonB.TextAlign = ContentAlignment.MiddleCenter
            TipoButtonB.FlatStyle = FlatStyle.Popup
            TipoButtonB.Visible = True
            TipoButtonB.Margin = New Padding(0, 0, 0, 0)
            AddHandler TipoButtonB.Click, AddressOf TipoButtonB_Click
            BotonB(j) = TipoButtonB
        Next j

        Label5.Text = Mone.ToString
        Label10.Text = "Sub Total " & Mone.ToString
        Label12.Text = "Base Imp " & Iva1 & " %"

        ' A non-contributor shows the tax name as exonerated, and the rate appears only otherwise.
        If IsContribuyente = False Then
            lbldescribeiva.Text = IVApais.ToString & " Exonerado"
        Else
            lbldescribeiva.Text = IVApais.ToString & " " & Iva1 & " %"
        End If

        chkservicio.Text = "Servicio %"

        lbladd.BackColor = Color.LightGray


        ' Called only after both button arrays are filled.
        Start_New_TablaA()
        Start_New_TablaB()

        ' When MyCodeCountry is 862 the pre-invoice button reads "Estado Cta"; for any other value
        ' it reads "Prefactura".
        If MyCodeCountry = 862 Then
            tlprefac.Text = "Estado Cta"
        Else
            tlprefac.Text = "Prefactura"
        End If

        '''Colocar Mesoa como ocupada
        If Strings.Left(lbltipo.Text, 1) = "M" Or Strings.Left(lbltipo.Text, 1) = "B" Or Strings.Left(lbltipo.Text, 1) = "D" Then
            ' The first letter of the slot type picks the npide type: M gives 0, D gives 3 and B
            ' gives 1. For example, "Barra" gives tipoI 1.
            If Strings.Left(lbltipo.Text, 1) = "M" Then
                tipoI = 0
            ElseIf Strings.Left(lbltipo.Text, 1) = "D" Then
                tipoI = 3
            Else
                tipoI = 1
            End If

            ' An existing npide row for this number and type only gets st set to true. A new row
            ' is inserted with account 1, empty name, waiter and date fields, and st true.
            If SiExiste(CInt(Val(lbltable.Text)), tipoI) Then
                Schange = "UPDATE npide SET st=true where nmesa =" &
                          Val(lbltable.Text) & " and ntipoi =" & CStr(tipoI) & ";"
            Else
                Schange = "insert into npide " &
                          "(nmesa, ntipoi, ncuenta, nname, nmeso, nfecha, st) " &
                          "values(" & Val(lbltable.Text) & "," & CStr(tipoI) & ",1,'','','',true);"
            End If

            ' On failure only a warning is shown, and loading continues.
            encon = CrearVarios(Schange)
            If encon = False Then MsgBox("Error al Acceder a " & lbltipo.Text, MsgBoxStyle.Exclamation, "Error de Acceso")
        End If

        ' Isdelivery is set to True here but is not cleared in this handler.
        If lblncliente.Tag = "BL-FCT-DEL" Then Isdelivery = True

        Ventas_inicia_Conf()

        ' Account navigation and account listing are enabled only for "Mesa" and "Barra".
        If lbltipo.Text = "Mesa" Or lbltipo.Text = "Barra" Then
            tlfirst.Enabled = True
            tlnext.Enabled = True
            tllistcuenta.Enabled = True
        Else
            tlfirst.Enabled = False
            tlnext.Enabled = False
            tllistcuenta.Enabled = False
        End If

        '''Se calcula el total de cuentas a mostrar y los items de cuentas abierta
        GetTotCuentasV(Strings.Left(lbltipo.Text, 1), CInt(lbltable.Text))

        Label27.Text = "Total Cuenta " & Mone.ToString

    End Sub


    ''' <summary>
    ''' Shared click handler for grid A. With inEdit and detch = 1 it moves a pending label onto
    ''' this button. With inEdit and any other detch it picks a label through the Busqueda dialog.
    ''' Without inEdit it sells the product named by the button.
    ''' </summary>
    Private Sub TipoButtonA_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim index As Integer

        ' Reads Tag through late binding, so the sender must be one of the generated buttons.
        index = sender.tag

        If inEdit Then
            If detch = 1 Then
                If lbltablecontrolA.Text <> "" Then
                    ' Completes a move: the pending label goes here, and the source button at
                    ' Lacostra is blanked in grid B when whe1 = 1, or in grid A otherwise.
                    BotonA(index).Text = lbltablecontrolA.Text

                    If whe1 = 1 Then
                        BotonB(Lacostra).Text = ""
                    Else
                        BotonA(Lacostra).Text = ""
                    End If
                    clearTabMov()
                End If
            Else
                ' Cleared before the dialog, so a cancelled search leaves them empty and the
                ' button text is unchanged.
                lbltablecontrolA.Text = ""
                lbltablecontrolA.Tag = ""

                Busqueda.lblllamada.Text = "Tablas A"
                Busqueda.btnadd.Enabled = True


                Busqueda.TextBox1.Focus()
                Busqueda.ShowDialog()

                If lbltablecontrolA.Text <> "" Then
                    ' Stored as "code-description", which the sale path below splits again.
                    BotonA(index).Text = lbltablecontrolA.Tag & "-" & lbltablecontrolA.Text
                End If

            End If
        Else
            ''''''''Aqui hay que buscar el producto y colocarlo en la tabla.
            Dim words() As String
            words = New String(2) {}
            ' The array allocated above is replaced by Split. For "105-Pizza", words(0) is "105",
            ' and that code is searched.
            words = Split(BotonA(index).Text, "-")

            txtsearch.Text = words(0)

            Dim K1 As String
            BuscaporinVentas(txtsearch.Text)

            ' In VB an empty string equals Nothing, so this branch runs only when the search
            ' filled lblfind.
            If lblfind.Text <> Nothing Then
                ' Weighed items (unit "KG" with the scale enabled) take their quantity from the
                ' scale, and the quantity box is locked.
                If hBalBool = True And lblfindtipo.Text = "KG" Then
                    txtcant.Enabled = False
                    ' BalanzaNumber's result is read as follows: "X" means a communication error,
                    ' "" a timeout, "XI" an unlevel or negative reading, and any number is the
                    ' weight.
                    K1 = BalanzaNumber()
                    If K1 = "X" Then
                        MsgBox("¡Error en la comunicación con la Balanza!", MsgBoxStyle.Exclamation, "Error en Comunicación")
                        Exit Sub
                    End If
                    ' After the timeout message the handler ends without adding anything, and
                    ' txtcant stays disabled.
                    If K1 = "" Then
                        MsgBox("Tiempo de respuesta agotado para la solicitud." & vbNewLine & "Verificar que la balanza este encendida." & vbNewLine & "Verificar la conexión Balanza-PC.", MsgBoxStyle.Critical, "Error")
                    Else
                        If K1 = CStr("XI") Then
                            MsgBox("¡Balanza Desnivelada o con Peso Inferior a Cero!", MsgBoxStyle.Critical, "Error de Datos")
                        Else
                            If IsNumeric(K1) Then
                                txtcant.Text = K1
                                ' A zero weight is rejected, so EmuleTxtCant runs only with a
                                ' nonzero numeric weight in txtcant.
                                If CDbl(txtcant.Text) = 0 Then
                                    MsgBox("¡No hay Peso en la balanza!", MsgBoxStyle.Exclamation, "Peso en Cero")
                                    Exit Sub
                                End If
                                EmuleTxtCant()
                            Else
                                MsgBox("¡Balanza Desnivelada o con Peso Inferior a Cero!", MsgBoxStyle.Critical, "Error de Datos")
                            End If
                        End If
                    End If
                Else
                    ' Items that are not weighed wait for the user to type a quantity.
                    txtcant.Enabled = True
                    txtcant.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the grid A handler, using lbltablecontrolB and the "Tablas B" search. The source
    ''' of a move is still chosen by whe1, so labels can move between grids.
    ''' </summary>
    Private Sub TipoButtonB_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim index As Integer

        index = sender.tag

        If inEdit Then
            If detch = 1 Then
                If lbltablecontrolB.Text <> "" Then
                    ' Unlike grid A's dialog path, a move copies the label text as it stands,
                    ' without adding the Tag prefix.
                    BotonB(index).Text = lbltablecontrolB.Text
                    If whe1 = 1 Then
                        BotonB(Lacostra).Text = ""
                    Else
                        BotonA(Lacostra).Text = ""
                    End If
                    clearTabMov()
                End If
            Else
                lbltablecontrolB.Text = ""
                lbltablecontrolB.Tag = ""

                Busqueda.lblllamada.Text = "Tablas B"
                Busqueda.btnadd.Enabled = True

                Busqueda.TextBox1.Focus()


                Busqueda.ShowDialog()

                If lbltablecontrolB.Text <> "" Then
                    BotonB(index).Text = lbltablecontrolB.Tag & "-" & lbltablecontrolB.Text
                End If
            End If
        Else
            ''''''''Aqui hay que buscar el producto y colocarlo en la tabla.
            Dim words() As String
            words = New String(2) {}
            ' The code before the first "-" is searched, exactly as in grid A.
            words = Split(BotonB(index).Text, "-")

            txtsearch.Text = words(0)
            Dim K2 As String
            BuscaporinVentas(txtsearch.Text)

            If lblfind.Text <> Nothing Then
                If hBalBool = True And lblfindtipo.Text = "KG" Then
                    txtcant.Enabled = False

                    ' Same scale handling as grid A: "X", "" and "XI" stop the sale, and zero
                    ' weight is rejected.
                    K2 = BalanzaNumber()
                    If K2 = "X" Then
                        MsgBox("¡Error en la comunicación con la Balanza!", MsgBoxStyle.Exclamation, "Error en Comunicación")
                        Exit Sub
                    End If
                    If K2 = "" Then
                        MsgBox("Tiempo de respuesta agotado para la solicitud." & vbNewLine & "Verificar que la balanza este encendida." & vbNewLine & "Verificar la conexión Balanza-PC.", MsgBoxStyle.Critical, "Error")
                    Else
                        If K2 = CStr("XI") Then
                            MsgBox("¡Balanza Desnivelada o con Peso Inferior a Cero!", MsgBoxStyle.Critical, "Error de Datos")
                        Else
                            If IsNumeric(K2) Then
                                txtcant.Text = K2
                                If CDbl(txtcant.Text) = 0 Then
                                    MsgBox("¡No hay Peso en la balanza!", MsgBoxStyle.Exclamation, "Peso en Cero")
                                    Exit Sub
                                End If
                                EmuleTxtCant()
                            Else
                                MsgBox("¡Balanza Desnivelada o con Peso Inferior a Cero!", MsgBoxStyle.Critical, "Error de Datos")
                            End If
                        End If
                    End If

                Else
                    txtcant.Enabled = True
                    txtcant.Focus()
                End If

            End If
        End If
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Decides whether the form may close and records the slot's final state through main. It
    ''' returns False only for a "Rapida" sale that still has amounts.
    ''' </summary>
    Public Function VSalir(ByVal tipo As String, ByVal enumero As Integer) As Boolean

        '''''''Limpia Cuenta y Despago
        GuardarDatosMesas(CShort(Val(lbltable.Text)), CInt(Val(lblcuenta.Text) - 1))

        ' The label text is converted to a number for the comparison against 0.
        If tipo = "Rapida" Then
            If lbltotalVenta.Text > 0 Or lbllaotra.Text > 0 Then
                MsgBox("¡No puede Salir, mientras exista una Venta Rápida en proceso!", MsgBoxStyle.Exclamation, "Existe una venta Rapida")
                Return False
            Else
                Return True
            End If
        ElseIf tipo = "Delivery" Then
            ' A delivery with a total is marked with state 1, or 5 when Isdelivery is set. The
            ' client tag and name are kept, and orders go out unless cmdalfact is set. Otherwise
            ' the slot is reset to 0 with blank names.
            If lbltotalVenta.Text > 0 Then

                Dim otroTempli As Integer = 1

                If Isdelivery = True Then otroTempli = 5

                main.EN_Uso_delivery(CShort(Val(lbltable.Text)), CShort(otroTempli), CStr(lblmesname.Tag), lblmesname.Text)
                If cmdalfact = False Then EstructurarComanda(False)
            Else
                main.EN_Uso_delivery(CShort(Val(lbltable.Text)), 0, "", "")
            End If
            Return True
        Else
            ' A table or bar with amounts gets state 2 when PorIrme = 1, or 1 otherwise. One
            ' without amounts gets 3 when Areservar = 1, or 0 with blank names.
            If lbltotalVenta.Text > 0 Or lbllaotra.Text > 0 Then

                If PorIrme = 1 Then
                    main.EN_Uso(CChar(Strings.Left(lbltipo.Text, 1)), CShort(Val(lbltable.Text)), 2, CStr(lblmesname.Tag), lblmesname.Text)
                Else
                    main.EN_Uso(CChar(Strings.Left(lbltipo.Text, 1)), CShort(Val(lbltable.Text)), 1, CStr(lblmesname.Tag), lblmesname.Text)
                End If

                ' Passing False means no account filter, so GetAllCmdsOrders receives account 0.
                If cmdalfact = False Then EstructurarComanda(False)
            Else
                If Areservar = 1 Then
                    main.EN_Uso(CChar(Strings.Left(lbltipo.Text, 1)), CShort(Val(lbltable.Text)), 3, CStr(lblmesname.Tag), lblmesname.Text)
                Else
                    main.EN_Uso(CChar(Strings.Left(lbltipo.Text, 1)), CShort(Val(lbltable.Text)), 0, "", "")
                End If
            End If
            Return True
        End If
    End Function

    '''''''''''ESTRUCTURAR COMANDA DEL CLIENTE
    ''' la estructura de comando es unica por tipo de impresora (unica=5)


    Public Sub EstructurarComanda(ByVal sololacuentaactual As Boolean)
        ' Nothing is done unless on-screen orders (Pantalla1) or printed orders (CoManDAR) are
        ' enabled.
        If Pantalla1 = False And CoManDAR = False Then Exit Sub

        ' Flags 0 to 4 correspond to printer numbers 1 to 5.
        Dim Aimpresora(4) As Boolean

        Dim ComandaCliente As Facturacion

        Dim I As Short

        ''''''''Buscar las impresora a ser  utilizadas
        Dim cntaCmd As Integer = 0

        ' The account stays 0 unless the caller limits sending to the account shown in lblcuenta.
        If sololacuentaactual = True Then cntaCmd = CInt(Val(lblcuenta.Text))

        ' If the order rows cannot be loaded, nothing is sent and SetChangeStateCmds is not
        ' called.
        If Not GetAllCmdsOrders(CInt(Val(lbltable.Text)), cntaCmd) Then
            Exit Sub
        End If

        For I = 0 To dbchanges.Rows.Count - 1
            ' Column 10 holds the row's printer number and column 11 a marker. Rows marked "i",
            ' and numbers outside 1 to 5, select no printer. A row with 3 and "" sets
            ' Aimpresora(2).
            If Val(dbchanges.Item(10, I).Value) > 0 And Not CStr(dbchanges.Item(11, I).Value) = "i" Then

                If Val(dbchanges.Item(10, I).Value) = 1 Then
                    Aimpresora(0) = True
                ElseIf Val(dbchanges.Item(10, I).Value) = 2 Then
                    Aimpresora(1) = True
                ElseIf Val(dbchanges.Item(10, I).Value) = 3 Then
                    Aimpresora(2) = True
                ElseIf Val(dbchanges.Item(10, I).Value) = 4 Then
                    Aimpresora(3) = True
                ElseIf Val(dbchanges.Item(10, I).Value) = 5 Then
                    Aimpresora(4) = True
                End If
            End If
        Next

        ' With no printer selected the method ends before SetChangeStateCmds, so the rows are left
        ' unchanged.
        If Aimpresora(0) = False And Aimpresora(1) = False And Aimpresora(2) = False And
           Aimpresora(3) = False And Aimpresora(4) = False Then
            Exit Sub
        End If

        ComandaCliente = New Facturacion

        ' Each selected printer gets one call with the whole dbchanges table, its own tipoImp
        ' setting and its number 1 to 5.
        If Aimpresora(0) = True Then
            If CoManDAR Then ComandaCliente.PrtComanda(0, tipoImpA.ToString(), 1, dbchanges, main.lblfecaja.Text, main.lblhora.Text,
                                                       lbltipo.Text, NFacturaGeneral, lbltable.Text, lblncliente.Text, lblmesname.Text)
            If Pantalla1 Then PrepareCMD_ONLIne(CStr(0), 1)
        End If
        If Aimpresora(1) = True Then
            If CoManDAR Then ComandaCliente.PrtComanda(0, tipoImpB.ToString(), 2, dbchanges, main.lblfecaja.Text, main.lblhora.Text,
                                                       lbltipo.Text, NFacturaGeneral, lbltable.Text, lblncliente.Text, lblmesname.Text)
            If Pantalla1 Then PrepareCMD_ONLIne(CStr(0), 2)
        End If
        If Aimpresora(2) = True Then
            If CoManDAR Then ComandaCliente.PrtComanda(0, tipoImpC.ToString(), 3, dbchanges, main.lblfecaja.Text, main.lblhora.Text,
                                                       lbltipo.Text, NFacturaGeneral, lbltable.Text, lblncliente.Text, lblmesname.Text)
            If Pantalla1 Then PrepareCMD_ONLIne(CStr(0), 3)
        End If
        If Aimpresora(3) = True Then
            If CoManDAR Then ComandaCliente.PrtComanda(0, tipoImpD.ToString(), 4, dbchanges, main.lblfecaja.Text, main.lblhora.Text,
                                                       lbltipo.Text, NFacturaGeneral, lbltable.Text, lblncliente.Text, lblmesname.Text)
            If Pantalla1 Then PrepareCMD_ONLIne(CStr(0), 4)
        End If
        If Aimpresora(4) = True Then
            If CoManDAR Then ComandaCliente.PrtComanda(0, tipoImpE.ToString(), 5, dbchanges, main.lblfecaja.Text, main.lblhora.Text,
                                                       lbltipo.Text, NFacturaGeneral, lbltable.Text, lblncliente.Text, lblmesname.Text)
            If Pantalla1 Then PrepareCMD_ONLIne(CStr(0), 5)
        End If

        ' Runs once, after all selected printers are handled, for the same table and account used
        ' to load the rows. Its Boolean result is not acted on.
        If SetChangeStateCmds(CInt(Val(lbltable.Text)), cntaCmd) Then
        End If
    End Sub
 
  End Class
