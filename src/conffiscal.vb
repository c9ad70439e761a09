''' <summary>
''' Windows form for setting up a fiscal printer, where the model name comes from Label2.Text and
''' the port from setup.Txtpuertoprinter.Text. On load it copies the global fis1–fis5 flags into the
''' check boxes, closes the configured port, refills PFpuerto with that port and starts the printer
''' through a fiscales instance. Saving writes the check states to Center\PF.ini under RLocaL, calls
''' FiscalIconf and closes the form. The menu items send date/time, tax rate, header, footer and
''' print-programming commands, and Panel1 plus btnaplica.Tag carry the header-or-footer choice
''' between the menu click and the apply button.
''' </summary>
Public Class conffiscal

    ''' <summary>
    ''' Returns True only if the write finished without an exception and the file exists afterwards,
    ''' and False otherwise.
    ''' </summary>
    Private Function FiscalSconf() As Boolean
        Try
            FileOpen(1, RLocaL & "Center\PF.ini", OpenMode.Output)
            ' Writes one line: "#", then seven pipe-separated CheckState values in the order
            ' CheckBox1, CheckBox1, CheckBox2, CheckBox3, CheckBox4, CheckBox5, CheckBox5, then a
            ' fixed trailing marker. Unchecked is 0 and Checked is 1, so every box ticked except
            ' CheckBox3 gives "#1|1|1|0|1|1|1|" and then the marker.
            PrintLine(1, "#" & CheckBox1.CheckState & "|" & CheckBox1.CheckState & "|" & CheckBox2.CheckState & "|" & CheckBox3.CheckState & "|" & CheckBox4.CheckState & "|" & CheckBox5.CheckState & "|" & CheckBox5.CheckState & "|@@ Sistemas DordaBex @@")
            FileClose(1)
            If My.Computer.FileSystem.FileExists(RLocaL & "Center\PF.ini") Then
            Else
                Return False
            End If

            Return True
        Catch
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Closing the form by any route, including after a save or return, releases the port named by
    ''' ImpFact.
    ''' </summary>
    Private Sub conffiscal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim xClass As New fiscales()
        xClass.Set_CerrarPuertos(ImpFact.ToString)
    End Sub

    Private Sub conffiscal_Load(sender As Object, e As EventArgs) Handles Me.Load
        CheckBox1.Checked = fis1
        CheckBox2.Checked = fis2
        CheckBox3.Checked = fis3
        CheckBox4.Checked = fis4
        CheckBox5.Checked = fis5
        Dim xClass As New fiscales()
        ' The port is closed before PFpuerto is refilled and the printer is started, so this form
        ' opens it fresh.
        xClass.Set_CerrarPuertos(setup.Txtpuertoprinter.Text)

        ' Setting Length to 0 before Append replaces the old value, so the port text is not added
        ' onto it.
        PFpuerto.Length = 0
        PFpuerto.Append(setup.Txtpuertoprinter.Text)

        xClass.Set_IniciaPF(Label2.Text)

        TextBox1.Text = xClass.Get_Recomendaciones(Label2.Text)


        ' Only these two exact model strings enable CheckBox4; any other text in Label2 disables
        ' it.
        If Label2.Text = "Impresora Fiscal Dascom Tally 1125" Or Label2.Text = "Impresora Fiscal PNP PF 300" Then
            CheckBox4.Enabled = True
        Else
            CheckBox4.Enabled = False
        End If

        ' The advanced parameters menu stays visible only when Quien_es starts with "20".
        If Not Strings.Left(Quien_es, 2) = "20" Then
            ParametrosAvanzadosToolStripMenuItem.Visible = False
        End If

    End Sub

    Private Sub cmdcancel_Click(sender As Object, e As EventArgs) Handles cmdcancel.Click
        Me.RegresarAVentasToolStripMenuItem.PerformClick()
    End Sub

    Private Sub cmdsalvar_Click(sender As Object, e As EventArgs) Handles cmdsalvar.Click
        If FiscalSconf() = True Then
            MsgBox("¡Configuración PF Almacenada Satisfactoriamente!", MsgBoxStyle.Information, "Almacenar cambios en PF")
            ' FiscalIconf runs only after PF.ini was written and found on disk.
            FiscalIconf()
            Me.Close()
            Me.Dispose()
        Else
            MsgBox("¡Imposible almacenar!", MsgBoxStyle.Exclamation, "Error en Datos")
        End If
    End Sub

    Private Sub RegresarAVentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegresarAVentasToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub EstablecerFechaYHoraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstablecerFechaYHoraToolStripMenuItem.Click
        MsgBox("¡Esta función requiere que se realize un Reporte Zeta antes de Iniciar los cambios!", MsgBoxStyle.Information, "Reporte Zeta Requerido")
        Dim i As Int16 = MsgBox("¿Desea Continuar con esta operación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Establecer parametros")
        If i = MsgBoxResult.Yes Then

            ' Runs only after the user answers Yes, and sends today's date with the current time.
            Dim xClass As New fiscales()
            ' "HH" is the 24-hour clock, so 14:05:09 is sent as "14:05:09".
            If xClass.SET_CambiarFechaHora(Label2.Text, Today.Date, Format(TimeOfDay, "HH:mm:ss")) = True Then
                MsgBox("¡Cambio realizado satisfactoriamente!", MsgBoxStyle.Information, "Parametro Establecido")
            Else
                MsgBox("¡No se pudo ejecutar la solicitud!", MsgBoxStyle.Exclamation, "Parametro No Establecido")
            End If
        End If


    End Sub

    Private Sub CambiarTasaDeImpuestoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CambiarTasaDeImpuestoToolStripMenuItem.Click
        ' Only indexes 0 to 2 are filled and sent. A field that is not numeric keeps its default
        ' 0.
        Dim ivas(3) As Double, i As Int16
        If IsNumeric(setup.txtiva1.Text) Then ivas(0) = CDbl(setup.txtiva1.Text)
        If IsNumeric(setup.txtiva2.Text) Then ivas(1) = CDbl(setup.txtiva2.Text)
        If IsNumeric(setup.txtiva3.Text) Then ivas(2) = CDbl(setup.txtiva3.Text)
        ' A zero in any of the three rates stops the change. For example, txtiva3 = "abc" leaves
        ' ivas(2) = 0, so the warning is shown and nothing reaches the printer.
        If ivas(0) = 0 Or ivas(1) = 0 Or ivas(2) = 0 Then
            MsgBox("Debe Especificar el monto de las Tasas de Impuesto en configuración antes de intentar este cambio", MsgBoxStyle.Exclamation, "Faltan las tasas de " & IVApais.ToString)
            Exit Sub
        End If
        MsgBox("¡Esta función requiere que se realize un Reporte Zeta antes de Iniciar los cambios!", MsgBoxStyle.Information, "Reporte Zeta Requerido")
        i = MsgBox("¿Desea Continuar con esta operación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Establecer parametros")
        If i = MsgBoxResult.Yes Then
        Else
            Exit Sub
        End If

        Dim xClass As New fiscales()
        If xClass.SET_CambiarTasaIva(Label2.Text, ivas(0), ivas(1), ivas(2)) = True Then
            MsgBox("¡Cambio realizado satisfactoriamente!", MsgBoxStyle.Information, "Parametro Establecido")
        Else
            MsgBox("¡No se pudo ejecutar la solicitud!", MsgBoxStyle.Exclamation, "Parametro No Establecido")
        End If

    End Sub

    Private Sub EstablecerParametrosEncabezadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstablecerParametrosEncabezadosToolStripMenuItem.Click
        MsgBox("¡Esta función requiere que se realize un Reporte Zeta antes de Iniciar los cambios!", MsgBoxStyle.Information, "Reporte Zeta Requerido")
        Dim i As Int16 = MsgBox("¿Desea Continuar con esta operación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Establecer parametros")
        If i = MsgBoxResult.Yes Then
        Else
            Exit Sub
        End If

        ' Panel1 holds the eight tx boxes. cmdsalvar stays disabled until btnaplica hides the
        ' panel again, so the configuration cannot be saved while a header or footer is being
        ' edited.
        Panel1.Visible = True
        Panel1.Top = 27
        Panel1.Left = 0
        cmdsalvar.Enabled = False
        cleartxt()

        tx1.Focus() : btnaplica.Tag = "1"
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        ' Reuses the header flow, then overwrites Tag with "2". The assignment must come after the
        ' call because the called handler sets Tag to "1". If the user declines, the panel is not
        ' shown, so the "2" has no effect.
        EstablecerParametrosEncabezadosToolStripMenuItem_Click(sender, e)
        btnaplica.Tag = "2"
    End Sub


    Private Sub btnaplica_Click(sender As Object, e As EventArgs) Handles btnaplica.Click
        Dim xClass As New fiscales()

        ' Tag "1" sends the header. Any other Tag value sends the eight lines as the footer.
        If btnaplica.Tag = "1" Then
            If xClass.SET_CambiarEncabezados(Label2.Text, _
                                             tx1.Text, tx2.Text, tx3.Text, _
                                             tx4.Text, tx5.Text, tx6.Text, _
                                             tx7.Text, tx8.Text) Then
                MsgBox("¡Cambio realizado satisfactoriamente!", MsgBoxStyle.Information, "Parametro Establecido")
            Else
                MsgBox("¡No se pudo ejecutar la solicitud!", MsgBoxStyle.Exclamation, "Parametro No Establecido")
            End If
        Else
            If xClass.SET_CambiarPiePagna(Label2.Text, _
                                             tx1.Text, tx2.Text, tx3.Text, _
                                             tx4.Text, tx5.Text, tx6.Text, _
                                             tx7.Text, tx8.Text) Then
                MsgBox("¡Cambio realizado satisfactoriamente!", MsgBoxStyle.Information, "Parametro Establecido")
            Else
                MsgBox("¡No se pudo ejecutar la solicitud!", MsgBoxStyle.Exclamation, "Parametro No Establecido")
            End If
        End If

        ' The panel is closed and saving re-enabled whether the printer call succeeded or failed.
        Panel1.Visible = False
        cmdsalvar.Enabled = True

        cmdcancel.Focus()
    End Sub
    ''' <summary>
    ''' Empties all eight lines so that each header or footer edit starts blank.
    ''' </summary>
    Private Sub cleartxt()
        tx1.Text = ""
        tx2.Text = ""
        tx3.Text = ""
        tx4.Text = ""
        tx5.Text = ""
        tx6.Text = ""
        tx7.Text = ""
        tx8.Text = ""
    End Sub

    Private Sub ImprimirProgramaciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirProgramaciónToolStripMenuItem.Click
        Dim xClass As New fiscales()
        ' The result of the print-programming command is not checked, so no message is shown
        ' either way.
        xClass.SET_ImprimirProg(Label2.Text)
    End Sub
End Class
