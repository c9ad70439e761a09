''' <summary>
''' A dialog that collects a delivery's customer name, ID, address, dispatcher and phone, and hands
''' them back to the ventas form as one pipe-joined string in ventas.lblmesname.Tag. Hacer sets the
''' mode through btnOk's caption: "Aceptar" for a delivery, "Cambiar" for renaming a table, or
''' "Despachado" with all inputs locked. Hacer also reloads a previously saved string from Me.Tag
''' through iCargar. btnOk's click handler branches on that same caption. Pressing Enter in the ID
''' box looks the customer up in the clientes table and fills in the name and address.
''' </summary>
Public Class Delivery
    Private Sub Deliver_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblcc.Text = IDpais.ToString()
        Label113.BackColor = MyColorDordaBex
        ' The date shown here becomes field 4 of the saved string and the printed ticket.
        lblfecha.Text = main.lblfecaja.Text
    End Sub

    Private Sub Delivery_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtrif.Focus()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        listaClientes.chkopcion.Text = "Agregar Resultados a Delivery"
        listaClientes.Show()
        listaClientes.TextBox1.Focus()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Dim lmet As Int16
        If btnOk.Text = "Aceptar" Then
            If txtcliente.Text = "" Then
                MsgBox("¡No ha seleccionado ningún Cliente!", vbExclamation, "Cliente a despachar")
                Exit Sub
            ElseIf txtdir.Text = "" Then
                MsgBox("¡No ha especificado nínguna dirección de despacho!", vbExclamation, "Dirección a despachar")
                Exit Sub
            Else
                ventas.lblncliente.Text = Replace(Microsoft.VisualBasic.Left(txtcliente.Text, 50), "|", "")
                ' The field order is name|ID|address|dispatcher|date|time|phone. iCargar reads it
                ' back by these positions, so the order must stay in step with it.
                ventas.lblmesname.Tag = Replace(txtcliente.Text + "|" + txtrif.Text + "|" + txtdir.Text + "|" + txtdespachador.Text + "|" + lblfecha.Text + "|" + main.lblhora.Text + "|" + txttel.Text, "´", "")

                lmet = 0
                ' The status is still "Nuevo" unless iCargar loaded a saved string (which sets "En
                ' Proceso"), so only a fresh delivery can return OK.
                If lblestatus.Text = "Nuevo" Then
                    lmet = 1
                Else
                    lmet = 0
                End If
                Me.Close()
                If lmet = 1 Then
                    ' The caller opens ventas once this dialog has returned.
                    If ifXFormIsOpen("ventas") = False Then Me.DialogResult = DialogResult.OK
                End If
                Me.Dispose()

            End If
        ElseIf btnOk.Text = "Cambiar" Then
            ' Rename mode needs only the name, because Hacer hides the address, dispatcher and
            ' phone boxes.
            If txtcliente.Text = "" Then
                MsgBox("¡No ha especificado ningún nombre de Cliente!", vbExclamation, "Falta el Nombre")
                Exit Sub
            Else
                ventas.lblncliente.Text = Replace(Microsoft.VisualBasic.Left(txtcliente.Text, 50), "|", "")
                ventas.lblmesname.Tag = Replace(txtcliente.Text + "|" + txtrif.Text + "|" + txtdir.Text + "|" + txtdespachador.Text + "|" + lblfecha.Text + "|" + main.lblhora.Text + "|" + txttel.Text, "´", "")

                Me.Close()
                Me.Dispose()

            End If

        Else
            ' This branch runs when the caption is "Despachado", set by Hacer for any mode value
            ' other than 0 or 2.
            Dim lsmg As Int16
            lsmg = MsgBox("¿Seguro que desea confirmar el despacho?", vbYesNo + vbQuestion, "Confirmación de Despacho")
            If lsmg = vbNo Then Exit Sub

            Button3.Enabled = False
            txtrif.Enabled = False
            txtcliente.Enabled = False
            txtdir.Enabled = False
            txtdespachador.Enabled = False
            btnOk.Text = "Despachado"
            ventas.ConfirmarDespacho()
            Me.Close()
            Me.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Mode value 0 means a delivery, 2 means renaming a table, and any other value shows an
    ''' already dispatched, locked delivery.
    ''' </summary>
    Friend Function Hacer(alom As Int16) As Boolean
        ' An empty Tag skips loading, and iCargar also ignores strings of two characters or fewer.
        If Me.Tag <> "" Then iCargar(Me.Tag)
        If alom = 0 Then
            btnOk.Text = "Aceptar"
        ElseIf alom = 2 Then
            Me.Text = "Cambiar Nombre de Mesa o Barra"
            Label113.Text = "Escriba el Nombre y Pulse Cambiar"
            txtdir.Visible = False
            txtdespachador.Visible = False
            txttel.Visible = False
            ' With the address box hidden, both buttons move up to its row, and the window shrinks
            ' to match.
            btnOk.Top = txtdir.Top
            btncancel.Top = txtdir.Top
            Me.Height = 200
            Me.Width = 475
            Label2.Text = ""
            btnprint.Enabled = False
            btnOk.Text = "Cambiar"
        Else
            Button3.Enabled = False
            txtrif.Enabled = False
            txtcliente.Enabled = False
            txtdir.Enabled = False
            txttel.Enabled = False
            txtdespachador.Enabled = False
            lblestatus.Text = "Despachado y Bloqueado"
            btnOk.Text = "Despachado"
        End If
    End Function

    Private Sub txtid_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtrif.KeyPress
        ' Enter runs the lookup only when an ID was typed. Focus moves to the name box whether or
        ' not a customer was found.
        If e.KeyChar = Chr(13) Then
            If txtrif.Text <> "" Then
                PagosClientes(txtrif.Text, True)
            End If
            txtcliente.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Returns True when a customer matched. The ID is trimmed and its dots and hyphens removed, so
    ''' "V-12.345.678" becomes "V12345678". The SQL strips crif the same way, so formatted and
    ''' unformatted IDs match. When op is False, the value is compared with cid instead. The result
    ''' lands in the shared myData, which charg reads.
    ''' </summary>
    Private Function PagosClientes(bfind As String, op As Boolean) As Boolean
        If bfind = "" Then Return False
        bfind = Replace(Trim(bfind), ".", "")
        bfind = Replace(bfind, "-", "")

        ' If the connection fails, the method returns without touching the name or address boxes.
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Return False
        End If

        myData = New DataTable
        myCommand.Connection = CoN

        If op = True Then
            myCommand.CommandText = "select cid, crif, cnombre, cdireccion, ctelefono, cdeuda, ciafavor, cidvende,cvende1, cestado, civendefijo, cpagado  from clientes where replace(replace(crif,'-',''),'.','') = @bfind;"
        Else
            myCommand.CommandText = "select cid, crif, cnombre, cdireccion, ctelefono, cdeuda, ciafavor, cidvende,cvende1, cestado, civendefijo, cpagado  from clientes where cid = @bfind;"
        End If
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bfind", bfind)

        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                ' Only the first row is used if several customers share the same normalised ID.
                charg(True)
                CN_Close(CoN)
                Return True
            Else
                ' With no match, the name and address are cleared so that no earlier customer's
                ' data is kept.
                charg(False)
                CN_Close(CoN)
                Return False
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    Private Sub charg(byuno As Boolean)
        If byuno = False Then
            txtcliente.Text = ""
            txtdir.Text = ""
        Else
            txtcliente.Text = myData.Rows(0).Item("cnombre").ToString.ToUpper
            txtdir.Text = myData.Rows(0).Item("cdireccion").ToString
        End If
    End Sub

    Private Sub txtcliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcliente.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter moves through ID, name, address, phone, dispatcher and then the OK button. In
            ' rename mode it jumps straight from the name to the button, because the other boxes
            ' are hidden.
            If btnOk.Text = "Cambiar" Then
                btnOk.Focus()
            Else
                txtdir.Focus()
            End If
        End If
    End Sub

    Private Sub txtdir_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdir.KeyPress
        If e.KeyChar = Chr(13) Then
            txttel.Focus()
        End If
    End Sub
    Private Sub txttel_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txttel.KeyPress
        If e.KeyChar = Chr(13) Then
            txtdespachador.Focus()
        End If
    End Sub
    Private Sub txtdespachador_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdespachador.KeyPress
        If e.KeyChar = Chr(13) Then
            btnOk.Focus()
        End If
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles btncancel.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Seven extra pipes are appended so Split always yields at least eight items, and index 6
    ''' exists even for a short string. For example, "ANA|V1|Calle 2" gives an empty phone. The
    ''' stored date and time (items 4 and 5) are not read back.
    ''' </summary>
    Private Function iCargar(lacadena As String) As Boolean
        Dim la_data() As String
        If lacadena.Length > 2 Then
            la_data = Split(lacadena & "|||||||", "|")
            txtcliente.Text = la_data(0)
            txtrif.Text = la_data(1)
            txtdir.Text = la_data(2)
            txtdespachador.Text = la_data(3)
            txttel.Text = la_data(6)
            ' Marking a loaded delivery "En Proceso" enables printing and keeps the OK handler
            ' from returning OK.
            lblestatus.Text = "En Proceso"
            btnprint.Enabled = True
        End If
    End Function

    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles btnprint.Click
        ' A new, unsaved delivery prints nothing.
        If lblestatus.Text <> "Nuevo" Then
            If IMPPrefactura.ToString = vbNullString Then
                MsgBox("¡No se ha detectado impresora para Pre-Facturas!", vbCritical, "Pre-Facturación")
                Exit Sub
            End If
            Dim ldb As New DataGridView
            ' The printed items and total come from the ventas form's dbcuenta grid and its total
            ' label.
            ldb = ventas.dbcuenta
            ' The fiscal route is used only when Pfiscal is set and the pre-invoice printer
            ' setting holds that exact text. It then prints on ImpFact rather than IMPPrefactura.
            If Pfiscal = True And IMPPrefactura.ToString = "Usar Impresora Fiscal" Then
                Dim PrtFSC As New fiscales
                If PrtFSC.SET_DeliveryPrint(ImpFact.ToString, txtcliente.Text + "|" + txtrif.Text + "|" + txtdir.Text + "|" + txtdespachador.Text + "|" + lblfecha.Text + "|" + main.lblhora.Text + "|" + txttel.Text, ldb, ventas.lbltotalVenta.Text, main.lblfecaja.Text) = False Then
                    MsgBox("¡No se pudo realizar la Impresión!", vbExclamation, "Error desconocido")
                    Exit Sub
                Else

                End If
            Else
                Dim PrtPDV As New Facturacion
                ' Otherwise a dispatch ticket goes to the IMPPrefactura printer with the same
                ' pipe-joined customer string.
                If PrtPDV.DeliveryPrint(IMPPrefactura.ToString, txtcliente.Text + "|" + txtrif.Text + "|" + txtdir.Text + "|" + txtdespachador.Text + "|" + lblfecha.Text + "|" + main.lblhora.Text + "|" + txttel.Text, ldb, ventas.lbltotalVenta.Text, main.lblfecaja.Text) = False Then
                    MsgBox("¡No se pudo realizar el Ticket de Despacho!", vbExclamation, "Error desconocido")
                    Exit Sub
                Else

                End If
            End If
        Else

        End If

    End Sub


End Class
