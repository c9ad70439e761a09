''' <summary>
''' Lets the user pick a port for the device kind named in lbldiposi, saves it on the setup form and
''' tests that device. On load, list1 is filled with the machine's serial port names plus extra
''' entries that depend on the device kind. Selecting an entry copies it into lbltoshow. Button2 or
''' a double-click then runs loagrego, which writes the choice into the matching setup field,
''' refills the shared port buffers, runs a test and closes the form.
''' </summary>
Public Class puertosT
    Private Sub puertosT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        lbltoshow.Text = ""
        ' i first holds the port count and is then reused as the loop counter; the bound i - 1 is
        ' fixed before the loop starts, so with 3 ports it runs 0 to 2.
        i = My.Computer.Ports.SerialPortNames.Count

        list1.Items.Clear()

        For i = 0 To i - 1
            list1.Items.Add(My.Computer.Ports.SerialPortNames.Item(i))
        Next

        ' Non-serial options are appended after the serial ports, and lblademas adds one more
        ' entry only when it is not empty.
        If lbldiposi.Text = "Gaveta" Then

            list1.Items.Add("Mediante Impresora NO FISCAL")
            If lblademas.Text <> "" Then
                list1.Items.Add(lblademas.Text)
            End If

        ElseIf lbldiposi.Text = "Display" Then
            If lblademas.Text <> "" Then
                list1.Items.Add(lblademas.Text)
            End If
        ElseIf lbldiposi.Text = "Impresora Fiscal" Then
            ' Fiscal printer models other than these three get only serial ports.
            If setup.cmfacturaaqui.Text = "Impresora Fiscal Bematech MP-4000" Or setup.cmfacturaaqui.Text = "Impresora Fiscal Bematech MP-2100" Then
                list1.Items.Add("USB")
            ElseIf setup.cmfacturaaqui.Text = "Impresora Fiscal Quorion MF" Then
                list1.Items.Add("IP")
            End If
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub loagrego()
        Dim masto As String
        ' With nothing selected, nothing is saved and the form stays open.
        If lbltoshow.Text = "" Then
            Exit Sub
        End If

        Select Case lbldiposi.Text
            Case "Display"
                setup.txtpuertodisplay.Text = lbltoshow.Text
                ' Emptying the shared buffer before appending keeps the old port from being joined
                ' to the new one.
                DisPuerto.Length = 0
                DisPuerto.Append(lbltoshow.Text)
                hDisvBool = setup.chkdisplay.CheckState
                DisplayLCD("Probando Display", "Puerto = " & lbltoshow.Text & ":")
            Case "Gaveta"
                setup.txtpuertogaveta.Text = lbltoshow.Text
                GavPuerto.Length = 0
                GavPuerto.Append(setup.txtpuertogaveta.Text)
                HgavBool = 1
                Gaveta(0)
            Case "Impresora Fiscal"
                setup.Txtpuertoprinter.Text = lbltoshow.Text
            Case "Balanza digital"
                setup.txtpuertobalanza.Text = lbltoshow.Text
                BalPuerto.Length = 0
                BalPuerto.Append(setup.txtpuertobalanza.Text)
                BalModelo.Length = 0
                BalModelo.Append(setup.cmbmodelo.Text)
                hBalBool = setup.Chkbalanzaok.CheckState
                ' Going by the messages below, "X" is a communication error, "" a timeout and "XI"
                ' an unlevelled or below-zero reading; anything else is the weight in kg. Only "X"
                ' exits early and leaves the form open.
                masto = BalanzaNumber()
                If masto = "X" Then
                    MsgBox("¡Error en la comunicación con la Balanza!", 48, "Error en Comunicación")
                    Exit Sub
                ElseIf masto = "" Then
                    MsgBox("Tiempo de respuesta agotado para la solicitud." & vbCrLf & "Verificar que la balanza este encendida." & vbCrLf & "Verificar la conexión Balanza-PC.", vbCritical, "Error de Respuesta")
                ElseIf masto = "XI" Then
                    MsgBox("¡Balanza Desnivelada o con Peso Inferior a Cero!", 16, "Error de Datos")
                Else
                    MsgBox("Peso detectado " & masto & " Kg", vbInformation, "Respuesta Satisfactoria")
                End If
        End Select

        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        loagrego()
    End Sub

    Private Sub list1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles list1.DoubleClick
        loagrego()
    End Sub

    Private Sub list1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles list1.SelectedIndexChanged
        lbltoshow.Text = list1.SelectedItem
    End Sub
End Class
