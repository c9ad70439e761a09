' Records or removes a withholding retention on one sales document in the ventas table. The user
' picks a document type, number, date and control serial, and the search button sends them to
' FindDoc, which loads the row into the labels and, if a retention already exists, into the
' editable fields. btnaplic writes the retention amount, number and dates back to that row, and
' btndel blanks them. Both do so only after the same amount and date checks. Connection, command,
' adapter and table objects are shared globals, so each query reassigns them before use. Closing
' can open RetIslr with the current document data.
Imports MySql.Data.MySqlClient
Public Class retener

    ''' <summary>
    ''' Only when btnaplic shows that exact caption does closing hand the type, date, number and
    ''' serial to RetIslr. The form's buttons are clicked around those assignments, in that order,
    ''' before it opens modally.
    ''' </summary>
    Private Sub retener_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If btnaplic.Text = "Aplicar Retenciones" Then
            RetIslr.ToolStripButton1.PerformClick()
            RetIslr.cmbtipo.Text = cmboperacion.Text
            RetIslr.datefecha1.Value = datefecha1.Value
            RetIslr.txtnro.Text = txtnum.Text
            RetIslr.txtserial.Text = txtserial.Text
            RetIslr.btnprop.PerformClick()
            RetIslr.txtretenido.Text = lblretenidoislr.Text
            RetIslr.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Label captions take the country tax name and currency from globals. The three combo items
    ''' must keep their exact text, because Button4, btnaplic and FindDoc compare against it or
    ''' slice it.
    ''' </summary>
    Private Sub retener_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Label113.BackColor = MyColorDordaBex
        Label13.BackColor = MyColorDordaBex
        Label28.Text = IDpais.ToString + " Agente:"
        Label17.Text = "Total " + IVApais.ToString + " a retener:"
        Label16.Text = "Total Exento " + Mone.ToString
        Label4.Text = "Total Base Imp. " + Mone.ToString
        Label20.Text = "Total Documento " + Mone.ToString
        Label24.Text = "Total " + IVApais.ToString + " " + Mone.ToString
        cmboperacion.Text = ""
        cmboperacion.Items.Clear()
        cmboperacion.Items.Add("01 Factura")
        cmboperacion.Items.Add("02 Nota de Débito")
        cmboperacion.Items.Add("03 Nota de Crédito")
        cmboperacion.Focus()
        clearTx()
    End Sub

    ''' <summary>
    ''' The system clipboard is emptied each time the combo gains focus, so nothing can be pasted
    ''' into it.
    ''' </summary>
    Private Sub cmboperacion_GotFocus(sender As Object, e As System.EventArgs) Handles cmboperacion.GotFocus
        My.Computer.Clipboard.Clear()
    End Sub

    ''' <summary>
    ''' Every key except Enter is replaced, so typing never alters the combo text. Enter moves focus
    ''' on to the document number.
    ''' </summary>
    Private Sub cmboperacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmboperacion.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            txtnum.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Resets the search results and retention inputs, setting the order label to 0 and both
    ''' retention dates to main's cash date. The document number box is left alone, so callers clear
    ''' txtnum themselves.
    ''' </summary>
    Sub clearTx()
        lblfecha.Text = ""
        lblpedido.Text = 0
        lbldoc.Text = ""
        lbltipo.Text = ""
        lblctrl.Text = ""
        lblidprovee.Text = ""
        lblprovee.Text = ""
        lblserial.Text = ""
        lblbase.Text = ""
        lbltotal1.Text = ""
        lblex.Text = ""
        lbliva.Text = ""
        txtaplica.Text = Trim(main.lblfecaja.Text)
        date1.Text = Trim(main.lblfecaja.Text)
        txtserial.Text = ""
        cmboperacion.Text = ""
        txtctrl.Text = ""
        txtmonto.Text = ""
    End Sub
    Private Sub SalirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' Looks up one ventas row by type code, number and date, and shows only the first match. A
    ''' btipe of 0 ignores the serial; any other value also requires the control number to match.
    ''' Nothing happens if ConectaLe fails to connect.
    ''' </summary>
    Friend Sub FindDoc(ftipo As String, bfind As String, bserial As String, bfecha As String, btipe As Integer)
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Exit Sub
        myData = New DataTable
        myCommand.Connection = CoN
        If btipe = 0 Then
            ' Each value goes through EscapeString, and appending "" turns a Nothing argument into
            ' an empty string first.
            myCommand.CommandText = "select fpedid, fdate, fclienterif, fclienten, ftipo, fnumero, fnfact2, ftotal, fbase1, fbase2, fbase3, fexento, fiva1, fiva2, fiva3, ffctcontrol, fempty, fretiva, fretisrl, fnumret, fdatea from ventas where ftipo ='" + MySqlHelper.EscapeString(ftipo & "") + "' and fnumero = '" + MySqlHelper.EscapeString(bfind & "") + "' and fdate ='" & MySqlHelper.EscapeString(bfecha & "") & "';"
        Else
            ' Spaces are stripped from the stored control number and only the ends of the input
            ' are trimmed. For example, a stored "00 12" matches an input of " 0012 ", but an
            ' input of "00 12" does not.
            myCommand.CommandText = "select fpedid, fdate, fclienterif, fclienten, ftipo, fnumero, fnfact2, ftotal, fbase1, fbase2, fbase3, fexento, fiva1, fiva2, fiva3, ffctcontrol, fempty, fretiva, fretisrl, fnumret, fdatea from ventas where ftipo ='" + MySqlHelper.EscapeString(ftipo & "") + "' and fnumero = '" + MySqlHelper.EscapeString(bfind & "") + "' and fdate ='" & MySqlHelper.EscapeString(bfecha & "") & "' and replace(ffctcontrol,' ','') ='" & MySqlHelper.EscapeString(Trim(bserial)) & "';"
        End If
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                lblfecha.Text = myData.Rows(0).Item("fdate").ToString
                lblpedido.Text = Val(myData.Rows(0).Item("fpedid").ToString)
                lbldoc.Text = myData.Rows(0).Item("fnumero").ToString
                lbltipo.Text = myData.Rows(0).Item("ftipo").ToString
                lblctrl.Text = myData.Rows(0).Item("ffctcontrol").ToString
                lblidprovee.Text = myData.Rows(0).Item("fclienterif").ToString
                lblprovee.Text = myData.Rows(0).Item("fclienten").ToString
                lblserial.Text = myData.Rows(0).Item("ffctcontrol").ToString

                ' Minus signs are stripped from each of the three bases before they are added, so
                ' the total is a sum of magnitudes. For example, -10 and 5 show as 15, rounded to
                ' decTot places.
                lblbase.Text = Math.Round(CDbl(Reemplazardecimales(Replace(myData.Rows(0).Item("fbase1").ToString, "-", ""))) + CDbl(Reemplazardecimales(Replace(myData.Rows(0).Item("fbase2").ToString, "-", ""))) + CDbl(Reemplazardecimales(Replace(myData.Rows(0).Item("fbase3").ToString, "-", ""))), decTot)
                lblex.Text = Reemplazardecimales(Replace(myData.Rows(0).Item("fexento").ToString, "-", ""))
                lbltotal1.Text = Reemplazardecimales(Replace(myData.Rows(0).Item("ftotal").ToString, "-", ""))
                lbliva.Text = Math.Round(CDbl(Reemplazardecimales(Replace(myData.Rows(0).Item("fiva1").ToString, "-", ""))) + CDbl(Reemplazardecimales(Replace(myData.Rows(0).Item("fiva2").ToString, "-", ""))) + CDbl(Reemplazardecimales(Replace(myData.Rows(0).Item("fiva3").ToString, "-", ""))), decTot)
                ' A non-blank fnumret means a retention is already stored. Its number, amount and
                ' dates are loaded from fnumret, fretiva, fretisrl and fdatea, and delete is
                ' enabled. Otherwise both dates fall back to the cash date.
                If myData.Rows(0).Item("fnumret").ToString <> "" Then
                    txtctrl.Text = myData.Rows(0).Item("fnumret").ToString
                    txtmonto.Text = Reemplazardecimales(Replace(myData.Rows(0).Item("fretiva").ToString, "-", ""))
                    date1.Text = Trim(myData.Rows(0).Item("fretisrl").ToString)
                    If myData.Rows(0).Item("fdatea").ToString <> "" Then
                        txtaplica.Text = Trim(myData.Rows(0).Item("fdatea").ToString)
                    End If
                    btndel.Enabled = True
                Else
                    txtctrl.Text = ""
                    txtmonto.Text = ""
                    date1.Text = Trim(main.lblfecaja.Text)
                    txtaplica.Text = Trim(main.lblfecaja.Text)
                    btndel.Enabled = False
                End If
                gp4.Enabled = True
                btnaplic.Enabled = True
                date1.Focus()
            Else
                lblfecha.Text = ""
                lblpedido.Text = 0
                lbldoc.Text = ""
                lbltipo.Text = ""
                lblctrl.Text = ""
                lblidprovee.Text = ""
                lblprovee.Text = ""
                lblserial.Text = ""
                lblbase.Text = ""
                lbltotal1.Text = ""
                lblex.Text = ""
                lbliva.Text = ""
                gp4.Enabled = False
                ' Mid from position 4 drops the code prefix, so "01 Factura" shows as "Factura".
                MsgBox("¡" & Mid(cmboperacion.Text, 4) & " (" & txtnum.Text & ") No  Encontrada!", MsgBoxStyle.Exclamation, "Buscar documentos")
            End If
            ' The connection is closed on the success path and in the catch. The catch also
            ' disables the input group and both action buttons.
            CN_Close(CoN)
        Catch myerror As Exception
            CN_Close(CoN)
            gp4.Enabled = False
            btnaplic.Enabled = False
            btndel.Enabled = False
            MsgBox(myerror.Message, MsgBoxStyle.Critical, "Buscar documentos")
        End Try
    End Sub

    ''' <summary>
    ''' Saves the retention. It checks, in order: the document is loaded, a retention number exists,
    ''' the amount is numeric, the document has positive tax, and the amount does not exceed that
    ''' tax. Every date check must also pass before the UPDATE runs.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles btnaplic.Click
        If Not IsNumeric(Me.lbltotal1.Text) Then Exit Sub
        If Me.txtctrl.Text = "" Then
            MsgBox("¡Falta el Numero de comprobante de Retención!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Me.txtctrl.Focus()
            Return
        End If
        If Not IsNumeric(Me.txtmonto.Text) Then Me.txtmonto.Focus() : Exit Sub
        If Not IsNumeric(Me.lbliva.Text) Then Exit Sub
        If CDbl(Me.lbliva.Text) <= 0 Then
            MsgBox("¡Este documento no posee " & IVApais.ToString() & "!", MsgBoxStyle.Information, "Datos incorrectos")
            Exit Sub
        End If
        ' This local Mone holds only the sign prefix for the SQL amount.
        Dim Mone As String
        If CDbl(Me.txtmonto.Text) > CDbl(Me.lbliva.Text) Then
            MsgBox("¡No puede Retener un monto mayor al impuesto del documento!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            Me.txtmonto.Focus()
        Else
            ' Dates are compared against main's cash date, which stands in for today. A retention
            ' date or application date later than it is rejected.
            Dim fechaop As Date = eformatTime(main.lblfecaja.Text)
            Dim fechada As Date = eformatTime(txtaplica.Text)
            Dim fechad As Date = eformatTime(Me.date1.Text)
            If eformatTime(Me.date1.Text) > fechaop Then
                MsgBox("¡La fecha seleccionada es mayor a la fecha actual!", MsgBoxStyle.Exclamation, "Retenciones")
                Me.date1.Focus()
            ElseIf fechada > fechaop Then
                MsgBox("¡La fecha de Registro es mayor a la fecha actual!", MsgBoxStyle.Exclamation, "Retenciones")
                Me.txtaplica.Focus()
            ElseIf fechada > fechaop Then
                MsgBox("¡No puede Registrar una Retención con fecha de Aplicación superior a la fecha actual!", MsgBoxStyle.Exclamation, "Fecha de Registro: " & Me.txtaplica.Text & " -  Fecha de Hoy: " & main.lblfecaja.Text)
                Me.txtaplica.Focus()
            Else
                ' Months are compared as Year*12+Month, which orders correctly across a year
                ' boundary. December is Y*12+12 and the next January is (Y+1)*12+1, one higher. An
                ' earlier application month warns and then asks, while a later one only asks; a No
                ' answer stops the save.
                If (fechada.Year * 12 + fechada.Month) < (fechad.Year * 12 + fechad.Month) Then
                    MsgBox("¡El Mes (Fecha)de Aplicación de esta Retención es menor a la fecha del Comprobante!", MsgBoxStyle.Exclamation, "Fecha de Registro: " & Me.txtaplica.Value & " Fecha de Retención: " & Me.date1.Text)
                    Dim DialogF1 As Short
                    DialogF1 = MsgBox("Fecha de Retención: " & date1.Text & ", Fecha de Aplicación: " & txtaplica.Text & vbNewLine & "¿Desea Permitir este Cambio? ", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Fecha de Aplicación distinta a Emisión")
                    If DialogF1 = vbNo Then
                        txtaplica.Focus() : Exit Sub
                    End If
                ElseIf (fechada.Year * 12 + fechada.Month) > (fechad.Year * 12 + fechad.Month) Then
                    Dim DialogF2 As Short
                    DialogF2 = MsgBox("La fecha de Retención: " & date1.Text & " corresponde con el mes anterior, y la fecha de Aplicación: " & txtaplica.Text & " es del mes Actual" & vbNewLine & "¿Desea Permitir este Cambio? ", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Fecha de Aplicación distinta a Emisión")
                    If DialogF2 = vbNo Then
                        txtaplica.Focus() : Exit Sub
                    End If
                End If
                Mone = ""
                ' Credit notes store the retention as negative.
                If cmboperacion.Text = "03 Nota de Crédito" Then Mone = "-"
                ' If the culture formats the Double with a comma, Replace turns it into a period
                ' for SQL. For example, 12,5 becomes 12.5, or -12.5 for a credit note. The row is
                ' matched by type, number, order id and date as loaded by FindDoc.
                If CrearVarios("UPDATE VENTAS set fretiva =" & Mone & Replace(CDbl(txtmonto.Text), ",", ".") & ",fretisrl ='" & MySqlHelper.EscapeString(date1.Text) & "',fnumret ='" & MySqlHelper.EscapeString(txtctrl.Text) & "', fdatea ='" & MySqlHelper.EscapeString(txtaplica.Text) & "' where Ftipo ='" & MySqlHelper.EscapeString(lbltipo.Text) & "' and fnumero ='" & MySqlHelper.EscapeString(lbldoc.Text) & "' and fpedid ='" & MySqlHelper.EscapeString(lblpedido.Text) & "' and fdate = '" & MySqlHelper.EscapeString(lblfecha.Text) & "'; ") = True Then
                    MsgBox("¡Retención Aplicada Satisfactoriamente!", MsgBoxStyle.Information, "Retención Aplicada")
                    ' On success the form is reset for the next search and both action buttons
                    ' stay disabled until FindDoc enables them again.
                    clearTx()
                    txtnum.Text = ""
                    gp4.Enabled = False
                    btnaplic.Enabled = False
                    cmboperacion.Focus()
                Else
                    MsgBox("¡Imposible Aplicar Retención!", MsgBoxStyle.Exclamation, "Retención No Aplicada")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Apostrophes are removed and the number is trimmed before the combo text is mapped to its
    ''' ventas type code. Any text other than the three items runs no search. The fixed final
    ''' argument of 1 makes the serial part of the match.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        If cmboperacion.Text = "" Then MsgBox("¡Seleccione el tipo de documento!", MsgBoxStyle.Exclamation, "datos incompletos") : cmboperacion.Focus() : Exit Sub
        If txtnum.Text = "" Then MsgBox("¡Escriba el Número de Documento!", MsgBoxStyle.Exclamation, "datos incompletos") : txtnum.Focus() : Exit Sub
        txtnum.Text = Trim(Replace(txtnum.Text, "'", ""))
        If cmboperacion.Text = "01 Factura" Then
            Call FindDoc("FCT", txtnum.Text, txtserial.Text, datefecha1.Text, 1)
        ElseIf cmboperacion.Text = "02 Nota de Débito" Then
            Call FindDoc("NDB", txtnum.Text, txtserial.Text, datefecha1.Text, 1)
        ElseIf cmboperacion.Text = "03 Nota de Crédito" Then
            Call FindDoc("NCD", txtnum.Text, txtserial.Text, datefecha1.Text, 1)
        End If
    End Sub

    Private Sub date1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles date1.KeyPress
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            txtctrl.Focus()
        End If
    End Sub

    Private Sub txtctrl_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtctrl.KeyPress
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            txtmonto.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Both "." and "," are passed through Cambiadecimales. Afterwards only digits, Backspace,
    ''' Enter and separators get through. Enter on a non-numeric amount resets it to 0 and keeps
    ''' focus; a numeric amount moves on to the application date.
    ''' </summary>
    Private Sub txtmonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmonto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            If Not IsNumeric(txtmonto.Text) Then
                txtmonto.Text = 0
            Else
                txtaplica.Focus()
            End If
        End If
    End Sub

    Private Sub NuevaCompraToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NuevaCompraToolStripMenuItem.Click
        Call clearTx()
        txtnum.Text = ""
        gp4.Enabled = False
        cmboperacion.Focus()
        btnaplic.Enabled = False
        btndel.Enabled = False
    End Sub

    Private Sub txtnum_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnum.KeyPress
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            datefecha1.Focus()
        End If
    End Sub

    Private Sub txtserial_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtserial.KeyPress
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            Button4.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' The application date follows the retention date only while both are in the same month, so an
    ''' application date already moved to another month is kept.
    ''' </summary>
    Private Sub date1_ValueChanged(sender As Object, e As System.EventArgs) Handles date1.ValueChanged
        If Me.txtaplica.Value.Month = Me.date1.Value.Month Then
            Me.txtaplica.Text = date1.Text
        End If
    End Sub

    ''' <summary>
    ''' Deletes the retention with the same amount and date checks as btnaplic. Here, though, an
    ''' application month earlier than the retention month is a plain error with no prompt.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles btndel.Click
        If Not IsNumeric(Me.lbltotal1.Text) Then Exit Sub
        If Me.txtctrl.Text = "" Then
            MsgBox("¡Falta el Numero de comprobante de Retención!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Me.txtctrl.Focus()
            Return
        End If
        If Not IsNumeric(Me.txtmonto.Text) Then Me.txtmonto.Focus() : Exit Sub
        If Not IsNumeric(Me.lbliva.Text) Then Exit Sub
        If CDbl(Me.lbliva.Text) <= 0 Then
            MsgBox("¡Este documento no posee " & IVApais.ToString() & "!", MsgBoxStyle.Information, "Datos incorrectos")
            Exit Sub
        End If
        If CDbl(Me.txtmonto.Text) > CDbl(Me.lbliva.Text) Then
            MsgBox("¡No puede Retener un monto mayor al impuesto del documento!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            Me.txtmonto.Focus()
        Else
            Dim fechaop As Date = eformatTime(main.lblfecaja.Text)
            Dim fechada As Date = eformatTime(txtaplica.Text)
            Dim fechad As Date = eformatTime(Me.date1.Text)
            If eformatTime(Me.date1.Text) > fechaop Then
                MsgBox("¡La fecha seleccionada es mayor a la fecha actual!", MsgBoxStyle.Exclamation, "Retenciones")
                Me.date1.Focus()
            ElseIf fechada > fechaop Then
                MsgBox("¡La fecha de Registro es mayor a la fecha actual!", MsgBoxStyle.Exclamation, "Retenciones")
                Me.txtaplica.Focus()
            ElseIf fechada > fechaop Then
                MsgBox("¡No puede Registrar una Retención con fecha de Aplicación superior a la fecha actual!", MsgBoxStyle.Exclamation, "Fecha de Registro: " & Me.txtaplica.Text & " -  Fecha de Hoy: " & main.lblfecaja.Text)
                Me.txtaplica.Focus()
            ElseIf (fechada.Year * 12 + fechada.Month) < (fechad.Year * 12 + fechad.Month) Then
                MsgBox("¡El Mes (Fecha)de Aplicación de esta Retención es menor a la fecha del Comprobante!", MsgBoxStyle.Exclamation, "Fecha de Registro: " & Me.txtaplica.Value & " Fecha de Retención: " & Me.date1.Text)
            Else
                ' A later application month resets txtaplica to the first day of that month.
                ' EF_fechas picks month-first ("MM/01/yyyy") or day-first ("01/MM/yyyy") order.
                If (fechada.Year * 12 + fechada.Month) > (fechad.Year * 12 + fechad.Month) Then
                    Dim ffact As String
                    If EF_fechas(txtaplica.Text) Then
                        ffact = Format(fechada.Month, "00") + "/01/" & CDate(fechada).Year
                    Else
                        ffact = "01/" + Format(fechada.Month, "00") + "/" & CDate(fechada).Year
                    End If
                    txtaplica.Text = ffact
                End If
                ' The amount is zeroed and the number and both dates are blanked. The match also
                ' includes the control number, unlike the apply statement.
                If CrearVarios("UPDATE VENTAS set fretiva = 0, fretisrl ='', fnumret ='', fdatea =''  where Ftipo ='" & MySqlHelper.EscapeString(lbltipo.Text) & "' and fnumero = '" & MySqlHelper.EscapeString(lbldoc.Text) & "' and fpedid ='" & MySqlHelper.EscapeString(lblpedido.Text) & "' and ffctcontrol ='" & MySqlHelper.EscapeString(lblctrl.Text) & "' and fdate = '" & MySqlHelper.EscapeString(lblfecha.Text) & "'; ") = True Then
                    MsgBox("¡Retención Eliminada Satisfactoriamente!", MsgBoxStyle.Information, "Retención Aplicada")
                    clearTx()
                    txtnum.Text = ""
                    gp4.Enabled = False
                    btndel.Enabled = False
                    cmboperacion.Focus()
                Else
                    MsgBox("¡Imposible Aplicar Retención!", MsgBoxStyle.Exclamation, "Retención No Aplicada")
                End If
            End If
        End If
    End Sub

    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox1.Click
        showhelp1("retener", "")
    End Sub

    ''' <summary>
    ''' Enter jumps to the apply button only when it is enabled, meaning a document has been found.
    ''' </summary>
    Private Sub txtaplica_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtaplica.KeyPress
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            If btnaplic.Enabled = True Then
                btnaplic.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' If the serial box is disabled, Enter on the date runs the search directly; otherwise the
    ''' serial is requested first.
    ''' </summary>
    Private Sub datefecha1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles datefecha1.KeyPress
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            If txtserial.Enabled = True Then
                txtserial.Focus()
            Else
                Button4.PerformClick()
            End If
        End If
    End Sub

    Private Sub cmboperacion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmboperacion.SelectedIndexChanged

    End Sub
End Class
