' Keeps the setup form's document counters, printer choices, mail settings and numeric input in
' order. VerificaEstabilidadCorre reads the highest number already used in a sales, transfer,
' expense or purchase table. AjustarCorrelativos writes all twenty counters back in one UPDATE and
' logs the change. The printer buttons share the single PRT1 dialog, the key handlers filter input
' and move focus with Enter, and the mail links validate, save and test the mail settings. The
' database code works through shared connection, command, adapter and table objects that ConectaLe
' opens and CN_Close closes.
Imports System.IO
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports MySql.Data.MySqlClient
Imports System.Drawing
Partial Public Class setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks a MAX query by key and returns the highest stored number as text. An unrecognised key
    ''' leaves the query Nothing. Any failure returns 0, which the String return type turns into
    ''' "0".
    ''' </summary>
    Friend Function VerificaEstabilidadCorre(ByVal iSec As String) As String
        Dim pedido As String = Nothing
        Select Case iSec
            Case "pedido"
                pedido = "select max(fpedid) as id from ventas;"
            Case "ajuste"
                pedido = "select max(trasref) as id from traslado;"
            Case "gastos"
                pedido = "select max(gref) as id from lista_gastos;"
            Case "compras"
                pedido = "select max(buy_codigo) as id from lista_compras;"
        End Select
        ' If the connection cannot be opened, 0 is returned before any shared command or adapter
        ' is touched.
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Return 0
        Else
            ' myData is a shared field, so it is replaced on each call to keep rows from an
            ' earlier query from mixing into this result.
            myData = New DataTable()
            myCommand.Connection = CoN
            myCommand.CommandText = pedido
            myAdapter.SelectCommand = myCommand
            Try
                myAdapter.Fill(myData)
                ' A MAX query gives one row even on an empty table. In that case the cell is
                ' DBNull, its ToString is empty, and Val turns it into 0.
                If (myData.Rows.Count > 0) Then
                    ' Val keeps the leading numeric part, so a stored 154 comes back as "154" and
                    ' a NULL maximum as "0".
                    Dim iii As String = Val(myData.Rows(0).Item(0).ToString())
                    ' The connection is closed on every return path, including the error path
                    ' below, because it is shared with the rest of the program.
                    CN_Close(CoN)
                    Return iii
                Else
                    CN_Close(CoN)
                    Return 0
                End If
            Catch ex As Exception
                CN_Close(CoN)
                Return 0
            End Try
        End If
    End Function
    ''' <summary>
    ''' Writes the twenty counter columns corre1 to corre20 from their text boxes in one statement.
    ''' The statement has no WHERE clause, so every row of correlos gets the same values.
    ''' </summary>
    Private Sub AjustarCorrelativos()
        ' Each box passes through Val, so only numbers reach the SQL. For example, "12a" becomes
        ' 12 and an empty box becomes 0.
        Dim SQL As String = "UPDATE correlos SET " &
    "corre1=" & Val(txtfacn.Text) & ",corre2=" & Val(txtnotafn.Text) & ",corre3=" & Val(txtdebfn.Text) & ",corre4=" & Val(txtordenfn.Text) &
    ",corre5=" & Val(txtpresIfn.Text) & ",corre6=" & Val(txtnumcompras.Text) & ",corre7=" & Val(txtrecibointerno.Text) & ",corre8=" & Val(txtpresfn.Text) &
    ",corre9=" & Val(txtpedidos.Text) & ",corre10=" & Val(TextBox2.Text) & ",corre11=" & Val(txttiquetepos.Text) & ",corre12=" & Val(txttrasfn.Text) & ",corre13=" & Val(txtajustafn.Text) &
    ",corre14=" & Val(txtordencompra.Text) & ",corre15=" & Val(TextBox3.Text) & ",corre16=" & Val(txtcomandas.Text) & ",corre17=" & Val(txtboletas.Text) &
    ",corre18=" & Val(txtempty1.Text) & ",corre19=" & Val(txtempty2.Text) & ",corre20=" & Val(txtempty3.Text) & ";"
        ' The message and the log entry appear only when CrearVarios reports success.
        Dim resp As Boolean = CrearVarios(SQL)
        If resp Then
            MsgBox("¡Los cambios se han realizado satisfactoriamente!" & vbNewLine & "Debe cerrar y Abrir nuevamente el programa, para aplicar la configuración", MsgBoxStyle.Information, "Configuración Realizada")
            ' Mid from position 4 drops the first three characters of the cash date label and the
            ' slashes are removed. A dd/mm/yyyy text gives "mmyyyy", so the entries fall into one
            ' log file per month under Cuentas.
            Dim ubiLog As String = RGlobaL & Empfolder & "Cuentas\Log" & Replace(Mid(main.lblfecaja.Text, 4), "/", "") & ".log"
            ' Writes one tab-separated line with the date, time, the user names and the action,
            ' followed by four of the new counter values.
            RepoRtarXCosa(ubiLog, main.lblfecaja.Text & vbTab & TimeOfDay() & vbTab & UserOnline & vbTab & UsuarioDiario & vbTab & YoSoy & vbTab & "Modificar Correlativos" & "(Establecer FCT=" & txtfacn.Text & ",NCD=" & txtnotafn.Text & ",NDB=" & txtdebfn.Text & ",Pedidos=" & txtpedidos.Text & ")" & vbTab & UsuarioWin & vbTab)
        End If
        ' Reloading runs whether or not the update succeeded, so the form always shows what is
        ' actually stored.
        CARGARSETUP()
        CONF_LOCAL_open()
    End Sub
    ''' <summary>
    ''' Chooses the invoice printer. The dialog is refused when the invoice mode, whose first 16
    ''' characters are checked, is a fiscal printer, or when the mode is an XML or PDF virtual
    ''' document.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 16) = "Impresora Fiscal" Then
            MsgBox("Esta utilizando actualmente una impresora fiscal" + vbNewLine + "¡No puede utilizar otra impresora para facturar!", MsgBoxStyle.Exclamation, "Seleción de Impresoras")
            Exit Sub
        End If
        If (cmfacturaaqui.Text.Equals("Documento Virtual en XML") Or cmfacturaaqui.Text.Equals("Documento Virtual en PDF")) Then
            MsgBox("Esta utilizando facturación virtual, ¡No puede utilizar impresora convencional!", MsgBoxStyle.Exclamation, "Seleción de Impresoras")
            Exit Sub
        End If
        ' PRT1 is shared by every printer button, so its options are set again before each
        ' showing.
        PRT1.UseEXDialog = False
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        ' On OK only the printer name is kept in the text box. Reset then returns the shared
        ' dialog to its defaults for the next button.
        If PRT1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtimpresorafact.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Same dialog pattern as the invoice printer, storing the chosen name in txtimpresorB.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        PRT1.UseEXDialog = False
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtimpresorB.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Same dialog pattern, storing the chosen name in txtimpresorA.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        PRT1.UseEXDialog = False
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtimpresorA.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' A dot or comma is first replaced by the character code that Cambiadecimales returns. Then
    ''' only digits, Backspace, Enter, comma and dot are let through. Any other key is replaced by
    ''' an empty character so nothing is typed.
    ''' </summary>
    Private Sub txtiva1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtiva1.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", Chr(Keys.Back), Chr(Keys.Enter), ","c, "."c
            Case Else
                e.KeyChar = ""
        End Select
        ' Enter moves on to the currency combo once the key has passed the filter.
        If e.KeyChar = vbCr Then
            cmbmoneda.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Non-numeric text, including an empty box, is reset to 0 on leaving, so later reads of the
    ''' field always see a number.
    ''' </summary>
    Private Sub txtiva1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtiva1.LostFocus
        If Not IsNumeric(txtiva1.Text) Then
            txtiva1.Text = 0
        End If
    End Sub
    ''' <summary>
    ''' Enter moves focus along the company data fields: name, then tax id, then address. Further
    ''' handlers go from phone to other data and then to the three message lines.
    ''' </summary>
    Private Sub txtnameenpresa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnameenpresa.KeyPress
        If e.KeyChar = vbCr Then
            txtrifempresa.Focus()
        End If
    End Sub

    Private Sub txtrifempresa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrifempresa.KeyPress
        If e.KeyChar = vbCr Then
            txtdireccione.Focus()
        End If
    End Sub

    Private Sub txttelefonoe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttelefonoe.KeyPress
        If e.KeyChar = vbCr Then
            txtotrose.Focus()
        End If
    End Sub

    Private Sub txtotrose_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtotrose.KeyPress
        If e.KeyChar = vbCr Then
            txtmensaje1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the configuration that matches the invoice mode. A fiscal printer gets its own dialog
    ''' with the mode name, the digital invoice gets its own dialog, and any other mode opens the
    ''' invoice template designer.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If cmfacturaaqui.Text = "" Then Exit Sub
        If Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 16) = "Impresora Fiscal" Then
            conffiscal.Label2.Text = cmfacturaaqui.Text
            conffiscal.ShowDialog()
        ElseIf cmfacturaaqui.Text.Equals("Factura Digital Dfacture") Then
            Fact_digi_config.ShowDialog()
        Else
            plantilla.lbltipo.Text = "Factura"
            plantilla.Chkserie.Enabled = True
            plantilla.chkmedios.Enabled = True
            Dim Facturacionparam As New Facturacion
            ' Settings are looked up under "LE" plus the mode name. If none are found, the "LE"
            ' defaults are loaded before the designer opens.
            If Not Facturacionparam.Abre_conf_Fact("LE" & cmfacturaaqui.Text) Then Facturacionparam.CargardefaultVal("LE")
            plantilla.lblmodel.Text = cmfacturaaqui.Text.ToUpper
            plantilla.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Checks the mail fields in order, saves them and, on success, reloads the local mail settings
    ''' and writes the service configuration for PHP. Each failed check shows a message, focuses the
    ''' field to fix and stops.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        If txtrecip.Text = Nothing Then
            MsgBox("Debe incluir la dirección de correo que recibe el mensaje", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrecip.Focus()
            Exit Sub
        End If
        If txtmailport.Text = "" Then
            MsgBox("¡Debe escribir un Numero de Puerto valido!", MsgBoxStyle.Information, "Numero de puerto")
            txtmailport.Focus()
            Exit Sub
        End If
        ' A user name without a password is refused. A blank user name with a blank password is
        ' allowed.
        If txthostuser.Text <> "" And txthostpassword.Text = "" Then
            MsgBox("¡Debe escribir una contraseña!", MsgBoxStyle.Information, "Nombre de Usuario")
            txthostpassword.Focus()
            Exit Sub
        End If
        ' SSL needs a user name, since it is checked here even when the password rule above
        ' passed.
        If chkssl.CheckState = CheckState.Checked And txthostuser.Text = "" Then
            MsgBox("¡Debe escribir un nombre de usuario y contraseña!", MsgBoxStyle.Information, "Nombre de Usuario")
            txthostuser.Focus()
            Exit Sub
        End If
        ' An empty sender field takes the host user name.
        If txtfrom.Text = Nothing Then
            txtfrom.Text = txthostuser.Text
        End If
        Dim envio_correo As New Correo
        ' Fields are joined with "¦" in a fixed order: user, SMTP host, port, user again,
        ' password, recipient, then the SSL check state three times. For example, Checked is
        ' written as 1 and Unchecked as 0.
        If envio_correo.Save_Correo(txthostuser.Text & "¦" & txtstmp.Text & "¦" & txtmailport.Text & "¦" & txthostuser.Text & "¦" & txthostpassword.Text & "¦" & txtrecip.Text & "¦" & chkssl.CheckState & "¦" & chkssl.CheckState & "¦" & chkssl.CheckState) Then
            MsgBox("¡Configuración almacenada Satisfactoriamente!", MsgBoxStyle.Information, "Configuración de Correo")
            abrirCF_CorreoLocal()
            ' The company HTML block from DatosEmpresaPHP is passed along with the Servicios
            ' folder under the company folder.
            envio_correo.Made_php_Conf(RGlobaL & Empfolder & "Servicios\", 1, DatosEmpresaPHP)
        Else
            MsgBox("¡No se puede almacenar la configuración!", MsgBoxStyle.Exclamation, "Configuración de Correo")
        End If
    End Sub
    ''' <summary>
    ''' Builds a centred HTML paragraph with the company name and tax id in bold, the first message
    ''' line, the address and the phones, for the PHP mail configuration.
    ''' </summary>
    Private Function DatosEmpresaPHP() As String
        Dim builder As New System.Text.StringBuilder()
        builder.Length = 0
        builder.Append("<p align=""center""><strong>" & NombreEmpresa.ToString & " - " & RifEmpresa.ToString & "</strong> <br><strong>" & txtmensaje1.Text & "</strong><br>" & txtdireccione.Text & "<br>Teléfonos: <strong>" & txttelefonoe.Text & "</strong></p><br>")
        Return builder.ToString()
    End Function
    ''' <summary>
    ''' Runs the same checks and save as the store link. It then sends a test mail with the company
    ''' name in the body, but only after Save_Correo succeeds. If the save fails, no message is
    ''' shown and nothing is sent.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If txtrecip.Text = Nothing Then
            MsgBox("Debe incluir la dirección de correo que recibe el mensaje", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrecip.Focus()
            Exit Sub
        End If
        If txtmailport.Text = "" Then
            MsgBox("¡Debe escribir un Numero de Puerto valido!", MsgBoxStyle.Information, "Numero de puerto")
            txtmailport.Focus()
            Exit Sub
        End If
        If txthostuser.Text <> "" And txthostpassword.Text = "" Then
            MsgBox("¡Debe escribir una contraseña!", MsgBoxStyle.Information, "Nombre de Usuario")
            txthostpassword.Focus()
            Exit Sub
        End If
        If chkssl.CheckState = CheckState.Checked And txthostuser.Text = "" Then
            MsgBox("¡Debe escribir un nombre de usuario y contraseña!", MsgBoxStyle.Information, "Nombre de Usuario")
            txthostuser.Focus()
            Exit Sub
        End If
        If txtfrom.Text = Nothing Then
            txtfrom.Text = txthostuser.Text
        End If
        Dim envio_correo As New Correo
        If envio_correo.Save_Correo(txthostuser.Text & "¦" & txtstmp.Text & "¦" & txtmailport.Text & "¦" & txthostuser.Text & "¦" & txthostpassword.Text & "¦" & txtrecip.Text & "¦" & chkssl.CheckState & "¦" & chkssl.CheckState & "¦" & chkssl.CheckState) Then
            If envio_correo.Enviar_correo("", "Verificando Estado de Configuración DordaBex Restaurant", "Correo enviado para prueba de: " & NombreEmpresa.ToString, "", "") Then
                MsgBox("¡Correo enviado Satisfactoriamente!", MsgBoxStyle.Information, "Configuración de Correo")
            Else
                MsgBox("¡No se puede enviar el correo!", MsgBoxStyle.Exclamation, "Configuración de Correo")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same dialog pattern, storing the chosen name in txtimpreRemota.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click

        PRT1.UseEXDialog = False
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtimpreRemota.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Loads the logo from a file path into the picture box. Any error, such as a missing file or a
    ''' file that is not an image, leaves the box empty.
    ''' </summary>
    Private Sub mostrarImagen(ByVal rutaimagen As String)
        Try
            Using flImagen As New FileStream(rutaimagen, FileMode.Open, FileAccess.Read)
                pboxlogo.Image = Nothing
                pboxlogo.Image = System.Drawing.Image.FromStream(flImagen)
            End Using
        Catch ex As Exception
            pboxlogo.Image = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Same decimal filter as the first tax field. Enter moves on to txtiva3.
    ''' </summary>
    Private Sub txtiva2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtiva2.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", Chr(Keys.Back), Chr(Keys.Enter), ","c, "."c
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = vbCr Then
            txtiva3.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Resets non-numeric text to 0 on leaving, like the other tax fields.
    ''' </summary>
    Private Sub txtiva2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtiva2.LostFocus
        If Not IsNumeric(txtiva2.Text) Then
            txtiva2.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Same decimal filter. Enter moves on to txtiva4.
    ''' </summary>
    Private Sub txtiva3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtiva3.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", Chr(Keys.Back), Chr(Keys.Enter), ","c, "."c
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = vbCr Then
            txtiva4.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Resets non-numeric text to 0 on leaving.
    ''' </summary>
    Private Sub txtiva3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtiva3.LostFocus
        If Not IsNumeric(txtiva3.Text) Then
            txtiva3.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Clears the system clipboard each time the country combo gains focus.
    ''' </summary>
    Private Sub cmbcountry_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcountry.GotFocus
        My.Computer.Clipboard.Clear()
    End Sub

    ''' <summary>
    ''' Every typed key except Enter is discarded, so the country text changes through list
    ''' selection.
    ''' </summary>
    Private Sub cmbcountry_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcountry.KeyPress
        Select Case e.KeyChar
            Case Chr(Keys.Enter)
            Case Else
                e.KeyChar = ""
        End Select
    End Sub

    Private Sub cmbcountry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcountry.SelectedIndexChanged
        ' Runs Get_Data_Country only when the user changes the selection. Selections made by code
        ' while the combo has no focus are ignored.
        If Not cmbcountry.Focused Then Exit Sub
        Get_Data_Country(cmbcountry.Text)
    End Sub

    Private Sub txtmensaje1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmensaje1.KeyPress
        If e.KeyChar = vbCr Then
            txtmensaje2.Focus()
        End If
    End Sub

    Private Sub txtmensaje2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmensaje2.KeyPress
        If e.KeyChar = vbCr Then
            txtmensaje3.Focus()
        End If
    End Sub

    Private Sub txtmensaje3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmensaje3.KeyPress
        If e.KeyChar = vbCr Then
            TabControl1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same dialog pattern, storing the chosen name in txtimpresorC.
    ''' </summary>
    Private Sub Button9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        PRT1.UseEXDialog = False
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtimpresorC.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Works only while saving is enabled. The message style 36 is question icon (32) plus Yes/No
    ''' buttons (4), and a result of 6 means Yes.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        If tlsave.Enabled = False Then Exit Sub
        Dim preg As Int16 = MsgBox("¿Desea Restaurar los Valores de Facturación e Impresión?", 36, "Restaurar Valores de Pestaña")
        ' Clears the nine printer name fields, sets the invoice copy count to 0 and unchecks two
        ' options. Other fields on the tab keep their values until saved.
        If preg = 6 Then
            txtimpresorafact.Text = ""
            imprePresupuesto.Text = ""
            Txtprefactura.Text = ""
            txtimpreRemota.Text = ""
            txtimpresorA.Text = ""
            txtimpresorB.Text = ""
            txtimpresorC.Text = ""
            txtimpresorD.Text = ""
            txtimpresorE.Text = ""

            nucopiafact.Value = 0
            chkexigectrl.CheckState = CheckState.Unchecked
            chkcomanda.CheckState = CheckState.Unchecked


        End If
    End Sub

    ''' <summary>
    ''' Same decimal filter for the second currency value. Enter moves on to the third currency
    ''' value.
    ''' </summary>
    Private Sub txtvalormoneda2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtvalormoneda2.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", Chr(Keys.Back), Chr(Keys.Enter), ","c, "."c
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = vbCr Then
            txtvalormoneda3.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same filter, with no Enter navigation from this field.
    ''' </summary>
    Private Sub txtvalormoneda3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtvalormoneda3.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", Chr(Keys.Back), Chr(Keys.Enter), ","c, "."c
            Case Else
                e.KeyChar = ""
        End Select
    End Sub

    ''' <summary>
    ''' Resets non-numeric text to 0 on leaving, for both currency value fields.
    ''' </summary>
    Private Sub txtvalormoneda3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtvalormoneda3.LostFocus
        If Not IsNumeric(txtvalormoneda3.Text) Then
            txtvalormoneda3.Text = 0
        End If
    End Sub

    Private Sub txtvalormoneda2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtvalormoneda2.LostFocus
        If Not IsNumeric(txtvalormoneda2.Text) Then
            txtvalormoneda2.Text = 0
        End If
    End Sub
    Private Sub cmbuseriva_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbuseriva.SelectedIndexChanged
        ' Shows the selected index as text, giving "-1" when nothing is selected.
        lblidcontribuye.Text = Val(cmbuseriva.SelectedIndex)
    End Sub
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        PRT1.UseEXDialog = False
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtimpresorD.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If
    End Sub
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        PRT1.UseEXDialog = False
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtimpresorE.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Puts focus on the tab control once the form is first shown, so no input field starts with
    ''' focus.
    ''' </summary>
    Private Sub setup_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        TabControl1.Focus()
    End Sub

End Class
