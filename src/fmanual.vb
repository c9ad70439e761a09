''' <summary>
''' Collects preprinted document numbers before a sale is completed and hands them back through
''' shared variables rather than a return value. In the default manual mode only a control number is
''' needed. Fiscal mode, offered only when Pfiscal is set and the invoice box is enabled, also asks
''' for a fiscal printer serial and a Z report number. piefiscal switches the fields between these
''' modes and is called on load and by the two radio buttons. Button1 validates the inputs, writes
''' NControlft, NFacturaGeneral, SerialMaquinaN, lAZz and HRespA, copies the control number back to
''' Pagos, and then closes the form.
''' </summary>
Public Class fmanual


    Private Sub ComboBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcontrol.GotFocus
        ' Clearing the system clipboard on focus leaves nothing copied earlier to paste into the
        ' box.
        My.Computer.Clipboard.Clear()
    End Sub
    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcontrol.KeyPress
        If e.KeyChar = "'" Then
            e.KeyChar = Chr(0)
        End If

        ' Setting KeyChar to Chr(0) swallows the key. Digits, backspace, Enter and the hyphen get
        ' through, so a value like 00-000123 can be typed.
        Select Case e.KeyChar

            Case "0" To "9", Chr(8), Chr(13), "-"

            Case Else
                e.KeyChar = Chr(0)
        End Select

        ' Enter moves on to the invoice box, then to Button1, giving keyboard-only entry.
        If e.KeyChar = Chr(13) Then
            cmbdocumento.Focus()
        End If

    End Sub
    Private Sub ComboBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbdocumento.KeyPress
        If e.KeyChar = "'" Then
            e.KeyChar = Chr(0)
        End If

        Select Case e.KeyChar

            ' Unlike the control box, no hyphen is accepted here, so the invoice number is digits
            ' only.
            Case "0" To "9", Chr(8), Chr(13)

            Case Else
                e.KeyChar = Chr(0)
        End Select

        If e.KeyChar = Chr(13) Then
            Button1.Focus()
        End If

    End Sub
    Private Sub ComboBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbdocumento.GotFocus
        My.Computer.Clipboard.Clear()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If chkmoney.CheckState = CheckState.Checked Then
            HRespA = True
        Else
            HRespA = False
        End If
        ' A disabled invoice box means only a control number is being asked for. That branch skips
        ' every invoice and fiscal check.
        If cmbdocumento.Enabled = False Then
            cmbcontrol.Text = Replace(Trim(cmbcontrol.Text), "'", "")
            cmbdocumento.Text = Replace(Trim(cmbdocumento.Text), "'", "")
            If cmbcontrol.Text = "" Then
                MsgBox("¡Debe especificar el Numero de Control" & vbCrLf & "Ejemplo: (00-000123)", MsgBoxStyle.Exclamation, "Numero de control Preimpreso")
                Me.cmbcontrol.Focus()
                Exit Sub
            End If
            NControlft = cmbcontrol.Text
            Me.Close()
            Me.Dispose()
        Else
            cmbcontrol.Text = Replace(Trim(cmbcontrol.Text), "'", "")
            cmbdocumento.Text = Replace(Trim(cmbdocumento.Text), "'", "")

            If cmbdocumento.Text = "" Then
                MsgBox("¡Debe especificar el Numero de Factura!" & vbCrLf & "Ejemplo: (123)", MsgBoxStyle.Exclamation, "Numero de Factura Preimpreso")
                Me.cmbdocumento.Focus()
                Exit Sub
            End If

            If rbfiscal.Checked = True Then
                ' A serial shorter than 4 characters, such as "AB1", is rejected. The Z report
                ' only has to be non-empty.
                If cmbserialm.Text.Length < 4 Then
                    MsgBox("¡Debe especificar el Númmero de Serial de Impresora Fiscal!", MsgBoxStyle.Exclamation, "Datos Incompletos")
                    Exit Sub
                End If
                If cmbreportz.Text.Length < 1 Then
                    MsgBox("¡Debe especificar el Númmero de Reporte Z a Vincular!", MsgBoxStyle.Exclamation, "Datos Incompletos")
                    Exit Sub

                End If
            Else
                If cmbcontrol.Text = "" Then
                    MsgBox("¡Debe especificar el Numero de Control" & vbCrLf & "Ejemplo: (00-000123)", MsgBoxStyle.Exclamation, "Numero de control Preimpreso")
                    Me.cmbcontrol.Focus()
                    Exit Sub
                End If
                ' Manual mode blanks the fiscal fields so that empty values are stored into
                ' SerialMaquinaN and lAZz below.
                cmbserialm.Text = ""
                cmbreportz.Text = ""

            End If
            Pagos.cmbcontrol.Text = cmbcontrol.Text
            NControlft = cmbcontrol.Text
            NFacturaGeneral = cmbdocumento.Text
            ' Setting Length to 0 empties the shared builder before the new serial is appended, so
            ' old text never carries over.
            SerialMaquinaN.Length = 0
            SerialMaquinaN.Append(cmbserialm.Text)
            lAZz = cmbreportz.Text
            Me.Close()
            Me.Dispose()
        End If

    End Sub

    Private Sub fmanual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Pfiscal = True And cmbdocumento.Enabled = True Then
            rbfiscal.Enabled = True
        End If
        Me.Label14.BackColor = MyColorDordaBex
        ' The form always opens in manual mode, whatever the radio buttons showed.
        piefiscal(0)
    End Sub

    Public Sub piefiscal(ByVal asd1 As Int16)
        ' Only 0 selects manual mode. Any other value selects fiscal mode.
        If asd1 = 0 Then
            cmbcontrol.Enabled = True
            cmbreportz.Enabled = False
            cmbserialm.Enabled = False
            cmbreportz.Text = ""
            cmbserialm.Text = ""
            ' The control number is restored from Pagos, which Button1 keeps in sync.
            cmbcontrol.Text = Pagos.cmbcontrol.Text
        Else
            cmbcontrol.Enabled = True
            cmbreportz.Enabled = True
            cmbserialm.Enabled = True
            cmbreportz.Items.Clear()
            ' The last stored Z report and serial become the only dropdown choices, while the
            ' boxes start blank.
            cmbreportz.Items.Add(lAZz)
            cmbserialm.Items.Clear()
            cmbserialm.Items.Add(SerialMaquinaN.ToString)
            cmbreportz.Text = ""
            cmbserialm.Text = ""
            cmbcontrol.Text = ""
            cmbdocumento.Focus()
        End If
    End Sub

    Private Sub cmbdocumento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbdocumento.SelectedIndexChanged
        If Pfiscal = True And rbfiscal.Checked = True Then
            ' In fiscal mode, picking an invoice from the list also fills in the control number
            ' with the same value.
            cmbcontrol.Text = cmbdocumento.Text
        End If
    End Sub

    Private Sub cmbreportz_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbreportz.KeyPress
        Select Case e.KeyChar

            Case "0" To "9", Chr(8), Chr(13)

            Case Else
                e.KeyChar = Chr(0)
        End Select

        If e.KeyChar = Chr(13) Then
            Button1.Focus()
        End If
    End Sub
    Private Sub rbmanual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbmanual.CheckedChanged
        ' A click fires CheckedChanged on both radio buttons, but only the newly focused one
        ' passes this guard. Changes made in code are ignored too.
        If Not rbmanual.Focused Then Exit Sub
        piefiscal(0)
    End Sub
    Private Sub rbfiscal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbfiscal.CheckedChanged
        If Not rbfiscal.Focused Then Exit Sub
        piefiscal(1)
    End Sub
End Class
