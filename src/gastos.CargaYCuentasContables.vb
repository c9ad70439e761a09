' Part of the gastos form that starts a new expense entry, fills the fixed and account lists,
' loads the current month on open and moves focus through the header fields on Enter.
Partial Public Class gastos
    Inherits System.Windows.Forms.Form

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on every close path, including the menu exit, so the form is disposed however it is
    ''' closed.
    ''' </summary>
    Private Sub gastos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub NuevaCompraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NuevaCompraToolStripMenuItem.Click
        ' btnaplica is enabled at the end of this handler, so while it stays enabled an entry is
        ' in progress and a second New request returns without clearing the unsaved fields.
        If btnaplica.Enabled = True Then
            Exit Sub
        End If
        Crear = 0
        LIMPIAR_tODOS()
        ' Reloads the four rates so the base and tax captions match Iva1 to Iva4 for the new
        ' entry.
        RellenarIva(Iva1, Iva2, Iva3, Iva4)
        lblindica.Text = "Creando Nuevo"
        TabControl1.SelectTab(1)
        Panel1.Enabled = True
        ' These texts match items that ListaAll adds; the Contado condition makes Enter in the
        ' issue date copy it to the due date.
        cmbtipodoc.Text = "Factura"
        cmbcaracteristicas.Text = "Forma Libre"
        cmbcondicion.Text = "Contado"
        btnfin.Enabled = True
        CheckBox1.Enabled = True
        Button10.Enabled = True
        btnaplica.Enabled = True
        ' ListadodeCuentas returns False for a failed connection, a query error or an empty
        ' account table, and only the empty table attempts to insert the default accounts.
        If Not ListadodeCuentas() AndAlso cuentasVacias Then
            CreateCgastosAuto()
        End If

        lbldoc1.Text = "Documento No fiscal"
        lbldigale.Text = "Total Gastos " & Mone.ToString
        Button10.Focus()
    End Sub
    ''' <summary>
    ''' Issue and apply dates come from the main form's cash date, and the due date is copied from
    ''' the issue date, so all three start equal.
    ''' </summary>
    Private Sub LIMPIAR_tODOS()
        txtemite.Text = Trim(main.lblfecaja.Text)
        txtaplica.Text = Trim(main.lblfecaja.Text)
        txtvence.Value = txtemite.Value
        lbltpagado.Text = 0
        txtbase1.Text = 0
        txtbase2.Text = 0
        txtbase3.Text = 0
        txtbase4.Text = 0
        txtexento.Text = 0
        ' Runs after the four bases and the exempt amount are set to 0, so the recalculated totals
        ' come from the cleared amounts.
        sumarcompra()
        cmbgastos.Text = ""
        txtdescribo.Text = ""
        txtprov.Text = ""
        txtrifprov.Clear()
        txtidprov.Clear()
        lblcompran.Text = ""
        lblindica.Text = vbNullString
        lbldoc1.Text = "Documento No fiscal"
        Label10.Text = ""
        txtnumfac.Clear()
        txtcontrol.Clear()
        txtna.Clear()
    End Sub
    ''' <summary>
    ''' Each list is cleared before it is filled, so calling this again does not duplicate items.
    ''' </summary>
    Private Sub ListaAll()
        cmbtipodoc.Items.Clear()
        cmbtipodoc.Items.Add("Factura")
        cmbtipodoc.Items.Add("Nota de Crédito")
        cmbtipodoc.Items.Add("Nota de Débito")
        cmbtipodoc.Items.Add("Recibo")
        cmbtipodoc.Items.Add("Otro Documento")

        cmbcaracteristicas.Items.Clear()
        cmbcaracteristicas.Items.Add("Forma Libre")
        cmbcaracteristicas.Items.Add("Maquina Fiscal")
        cmbcaracteristicas.Items.Add("Documento Manual")

        cmbcondicion.Items.Clear()
        cmbcondicion.Items.Add("Contado")
        cmbcondicion.Items.Add("Crédito")

    End Sub
    ''' <summary>
    ''' Set only when the query succeeds and returns no rows, which tells an empty account table
    ''' apart from a connection or query failure.
    ''' </summary>
    Private cuentasVacias As Boolean
    ''' <summary>
    ''' Returns True only when at least one account row was loaded; each row becomes "id -
    ''' DESCRIPTION", so ccid 3 with "Alquiler" shows as "3 - ALQUILER", sorted by description.
    ''' </summary>
    Friend Function ListadodeCuentas()
        Dim i As Integer
        ' Reset on each call so a True from an earlier empty result does not outlive a later load.
        cuentasVacias = False
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Return False
        End If
        ' Cleared before the query, so after a query error or an empty table the combo box holds
        ' no entries.
        cmbgastos.Items.Clear()
        Try
            myData = New DataTable
            myCommand.Connection = CoN
            myCommand.CommandText = "select ccid, ccdescribe from cucontable order by ccdescribe asc;"
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            If myData.Rows.Count = 0 Then
                cuentasVacias = True
                CN_Close(CoN)
                Return False
            End If
            For i = 0 To myData.Rows.Count - 1
                cmbgastos.Items.Add(myData.Rows(i)("ccid").ToString & " - " & myData.Rows(i)("ccdescribe").ToString.ToUpper)
            Next
            ' Added after the loop, so this entry is always the last item, below every account.
            cmbgastos.Items.Add("¡Personalizar la Cuenta!")

            Return True
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts nine default accounts in a single multi-row INSERT, each with ccsub 0 and the cash
    ''' date escaped by MySqlHelper before it is concatenated.
    ''' </summary>
    Private Function CreateCgastosAuto() As Boolean
        Dim fecha As String = MySql.Data.MySqlClient.MySqlHelper.EscapeString(main.lblfecaja.Text)

        If CrearVarios("INSERT INTO cucontable(ccdescribe, ccsub, ccfecha) VALUES('Alquiler',0,'" & fecha & "')," &
                       "('Fletes y Encomiendas',0,'" & fecha & "')," &
                       "('Gastos del Local',0,'" & fecha & "')," &
                       " ('Gastos Administrativos',0,'" & fecha & "')," &
                       " ('Mercancías',0,'" & fecha & "')," &
                       " ('Moviliario y Equipos',0,'" & fecha & "')," &
                       " ('Propaganda y Publicidad',0,'" & fecha & "')," &
                       " ('Papeleria y Art. de Oficina',0,'" & fecha & "')," &
                       "('Servicios Básicos',0,'" & fecha & "');") Then
            ' The list is reloaded so the new accounts appear; its result is ignored, and True
            ' reflects only the insert.
            ListadodeCuentas()
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Prepares labels, rates and lists, then loads expenses using the cash date as both range
    ''' bounds.
    ''' </summary>
    Private Sub compras_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lblopcione.BackColor = MyColorDordaBex
        InicioInforme()
        date1.Text = CDate(eformatTime(main.lblfecaja.Text))
        lblindica.Text = vbNullString
        lblcompran.Text = vbNullString
        Label15.Text = IDpais.ToString
        RellenarIva(Iva1, Iva2, Iva3, Iva4)
        label48.Text = "Total Gasto " & Mone.ToString
        lbldigale.Text = "Total Gastos " & Mone.ToString
        Label46.Text = "Total General " & Mone.ToString
        tl1.Text = ""
        pb1.Value = 0
        Label10.Text = ""
        ListaAll()

        date1.Text = main.lblfecaja.Text
        date2.Text = main.lblfecaja.Text
        cmbmoving.Text = "MES ACTUAL"
        ' Uses the same "MES ACTUAL" text that is shown in cmbmoving.
        CargarGastos(date1.Text, date2.Text, "MES ACTUAL")
        Me.Location = New Point(4, 6)
    End Sub

    ''' <summary>
    ''' Stores the rates in localIva at indexes 0 to 3, then shows each one padded to two digits, so
    ''' a rate of 8 appears as "08" in both its base caption and its tax caption.
    ''' </summary>
    Private Sub RellenarIva(iv1 As Double, iv2 As Double, iv3 As Double, iv4 As Double)
        localIva(0) = iv1
        localIva(1) = iv2
        localIva(2) = iv3
        localIva(3) = iv4
        Label50.Text = " Base Imp " & Format(localIva(0), "00")
        Label62.Text = " Base Imp " & Format(localIva(1), "00")
        Label64.Text = " Base Imp " & Format(localIva(2), "00")
        Label13.Text = " Base Imp " & Format(localIva(3), "00")

        Label2.Text = " " & IVApais.ToString & " a: " & Format(localIva(0), "00")
        Label3.Text = " " & IVApais.ToString & " a: " & Format(localIva(1), "00")
        Label5.Text = " " & IVApais.ToString & " a: " & Format(localIva(2), "00")
        Label18.Text = " " & IVApais.ToString & " a: " & Format(localIva(3), "00")
    End Sub
    ''' <summary>
    ''' Enter on a cash entry copies the issue date into the due date and skips to the invoice
    ''' number; for any other condition it goes to the due date.
    ''' </summary>
    Private Sub txtemite_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtemite.KeyPress
        If e.KeyChar = Chr(13) Then
            If cmbcondicion.Text = "Contado" Then
                txtvence.Text = txtemite.Text
                txtnumfac.Focus()
            Else
                txtvence.Focus()
            End If

        End If
    End Sub

    Private Sub txtvence_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtvence.KeyPress
        If e.KeyChar = Chr(13) Then
            txtnumfac.Focus()
        End If
    End Sub

    Private Sub txtnumfac_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnumfac.KeyPress
        If e.KeyChar = Chr(13) Then
            txtcontrol.Focus()
        End If
    End Sub

    Private Sub txtcontrol_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcontrol.KeyPress
        If e.KeyChar = Chr(13) Then
            ' The txtna field is only visited when it is enabled; otherwise focus goes straight to
            ' the expense account list.
            If txtna.Enabled = True Then
                txtna.Focus()
            Else
                cmbgastos.Focus()
            End If
        End If
    End Sub

End Class
