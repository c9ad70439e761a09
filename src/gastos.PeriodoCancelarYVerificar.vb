' Builds the period filter for the expense list and checks whether an expense is already recorded.
' Choosing a period in cmbmoving sets date1 and date2 from the cash date shown on main.
' seleccionar then rewrites the caption in lblopcione, and it runs again whenever either date
' changes. Enter moves focus from cmbmoving to date1, then date2, then cmbdiscrimina, skipping any
' date box that is disabled. A separate cancel handler resets the form, and
' VerificarSiExisteoNoGasto looks up lista_gastos by document number, control number and provider.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb

Partial Public Class gastos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order of these items is the order the user sees. If the combo text matches no option,
    ''' seleccionar leaves the caption text unchanged.
    ''' </summary>
    Friend Sub InicioInforme()
        cmbmoving.Items.Clear()
        cmbmoving.Items.Add("HOY")
        cmbmoving.Items.Add("AYER")
        cmbmoving.Items.Add("EL DIA")
        cmbmoving.Items.Add("MES ACTUAL")
        cmbmoving.Items.Add("MES ANTERIOR")
        cmbmoving.Items.Add("MES")
        cmbmoving.Items.Add("AÑO ACTUAL")
        cmbmoving.Items.Add("AÑO ANTERIOR")
        cmbmoving.Items.Add("POR RANGO")
        seleccionar(False)
    End Sub
    Private Sub cmbmoving_GotFocus(sender As Object, e As EventArgs) Handles cmbmoving.GotFocus
        My.Computer.Clipboard.Clear()
    End Sub
    Private Sub cmbmoving_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbmoving.KeyPress
        ' Every key except Enter is replaced by Chr(0), so nothing can be typed into the combo and
        ' the period can only be chosen from the list.
        Select Case e.KeyChar
            Case Chr(Keys.Enter)
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(Keys.Enter) Then
            If date1.Enabled = True Then
                date1.Focus()
            Else
                cmbdiscrimina.Focus()
            End If
        End If
    End Sub
    Private Sub cmbmoving_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmoving.SelectedIndexChanged
        ' Both pickers are disabled first, and only the manual options below enable them again.
        date1.Enabled = False : date2.Enabled = False
        ' An empty selection is treated as HOY and shown as HOY.
        If cmbmoving.Text = "" Or cmbmoving.Text = "HOY" Then
            cmbmoving.Text = "HOY"
            date1.Text = main.lblfecaja.Text
            date2.Text = date1.Text
        ElseIf cmbmoving.Text = "AYER" Then
            ' DateAdd works on the cash date label. Going back one day from the first of a month
            ' lands on the last day of the previous month.
            date1.Text = DateAdd(DateInterval.Day, -1, CDate(main.lblfecaja.Text))
            date2.Text = date1.Text
        ElseIf cmbmoving.Text = "EL DIA" Then
            ' For EL DIA the end date copies the start date, and the user then picks the single
            ' day in date1.
            date2.Text = date1.Text
            date1.Enabled = True : date1.Focus()
        ElseIf cmbmoving.Text = "MES ACTUAL" Then
            date1.Text = main.lblfecaja.Text
            date2.Text = date1.Text
        ElseIf cmbmoving.Text = "MES ANTERIOR" Then
            ' Going back one month keeps the day, but DateAdd clamps it to the target month's last
            ' day when the day doesn't exist there, as with the 31st.
            date1.Text = DateAdd(DateInterval.Month, -1, CDate(main.lblfecaja.Text))
            date2.Text = date1.Text
        ElseIf cmbmoving.Text = "MES" Then
            date2.Text = date1.Text
            date1.Enabled = True : date1.Focus()
        ElseIf cmbmoving.Text = "AÑO ACTUAL" Then
            date1.Text = main.lblfecaja.Text
            date2.Text = date1.Text
        ElseIf cmbmoving.Text = "AÑO ANTERIOR" Then
            date1.Text = DateAdd(DateInterval.Year, -1, CDate(main.lblfecaja.Text))
            date2.Text = date1.Text
        ElseIf cmbmoving.Text = "POR RANGO" Then
            date1.Enabled = True
            date2.Enabled = True
            date1.Focus()
        End If
        seleccionar()
    End Sub
    ''' <summary>
    ''' chispa chooses the caption prefix: False gives "Lista de Gastos", and True gives an empty
    ''' prefix. dvariable takes date1 when the method starts and supplies the month and year shown
    ''' in the caption.
    ''' </summary>
    Private Sub seleccionar(Optional ByVal chispa As Boolean = False)
        Dim dvariable As Date = date1.Value
        If chispa = False Then
            lblopcione.Tag = "Lista de Gastos"
        Else
            lblopcione.Tag = ""
        End If
        If cmbmoving.Text = "HOY" Then
            lblopcione.Text = lblopcione.Tag & " " & "De " & cmbmoving.Text & " (" & date1.Value & ")"
        ElseIf cmbmoving.Text = "AYER" Then
            lblopcione.Text = lblopcione.Tag & " " & "De " & cmbmoving.Text & " (" & date1.Value & ")"
        ElseIf cmbmoving.Text = "EL DIA" Then
            ' "D" joined to "EL DIA" gives "DEL DIA" in the caption.
            lblopcione.Text = lblopcione.Tag & " " & "D" & cmbmoving.Text & " (" & date1.Value & ")"
            ' Keeping date2 equal to date1 raises date2_ValueChanged, which calls this method once
            ' more. On that second pass the value is already equal, so no further event fires.
            date2.Value = date1.Value
        ElseIf cmbmoving.Text = "MES ACTUAL" Then
            lblopcione.Text = lblopcione.Tag & " " & "Del Mes " & Dev_Mes(Val(dvariable.Month)) & " - " & dvariable.Year
        ElseIf cmbmoving.Text = "MES ANTERIOR" Then
            lblopcione.Text = lblopcione.Tag & " " & "Del Mes " & Dev_Mes(Val(dvariable.Month)) & " - " & dvariable.Year
        ElseIf cmbmoving.Text = "MES" Then
            lblopcione.Text = lblopcione.Tag & " " & "Del Mes " & Dev_Mes(Val(dvariable.Month)) & " - " & dvariable.Year
            date2.Value = date1.Value
        ElseIf cmbmoving.Text = "AÑO ACTUAL" Then
            lblopcione.Text = lblopcione.Tag & " " & "Del Año " & dvariable.Year
        ElseIf cmbmoving.Text = "AÑO ANTERIOR" Then
            lblopcione.Text = lblopcione.Tag & " " & "Del Año " & dvariable.Year
        ElseIf cmbmoving.Text = "POR RANGO" Then
            lblopcione.Text = lblopcione.Tag & " Por Rango Desde (" & date1.Value & ") Hasta (" & date2.Value & ")"
        End If
    End Sub
    Private Sub date1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles date1.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            If date2.Enabled = True Then
                date2.Focus()
            Else
                cmbdiscrimina.Focus()
            End If
        End If
    End Sub
    Private Sub date2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles date2.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            cmbdiscrimina.Focus()
        End If
    End Sub
    Private Sub date2_ValueChanged(sender As Object, e As EventArgs) Handles date2.ValueChanged

        seleccionar()
    End Sub
    Private Sub date1_ValueChanged(sender As Object, e As EventArgs) Handles date1.ValueChanged

        seleccionar()
    End Sub

    Private Sub btndelette_Click(sender As Object, e As EventArgs) Handles btnfin.Click
        Dim valor As Integer
        ' Only an explicit No stops the reset; any other answer clears the form.
        valor = MsgBox("¿Seguro que desea cancelar esta Gasto?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Gastos y Servicios")
        If valor = vbNo Then
        Else
            LIMPIAR_tODOS()
            TabControl1.SelectTab(0)
            ' Turning off the panel and the action buttons leaves the form in its idle state until
            ' another expense is loaded.
            Panel1.Enabled = False : btnaplica.Enabled = False : btnfin.Enabled = False
            lblcompran.Text = Nothing
            EliminarCompraToolStripMenuItem.Enabled = False
            EditarGastoServicioToolStripMenuItem.Enabled = False
            ToolStripButton1.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when some row matches all three keys. A connection failure, no match, or
    ''' an exception each returns False, so callers cannot tell an error apart from a missing
    ''' record.
    ''' </summary>
    Private Function VerificarSiExisteoNoGasto(ByVal inlidprov As Integer, ByVal inlndoc As String, ByVal inlnctrl As String) As Boolean
        If Not (ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)) Then
            Return False
        End If
        Try
            myData = New DataTable
            Dim consu As String
            myCommand.Connection = CoN
            consu = "where "
            myCommand.CommandText = "select gnumerof from lista_gastos where gnumerof=@gnumerof and gncontrol=@gncontrol and " & _
            "gidprov=@gidprov;"
            ' The shared command object is reused across queries, so its parameters are cleared
            ' before the new ones are added and again after the fill.
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@gnumerof", inlndoc)
            myCommand.Parameters.AddWithValue("@gncontrol", inlnctrl)
            ' The provider id is sent as text.
            myCommand.Parameters.AddWithValue("@gidprov", CStr(inlidprov))
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            myCommand.Parameters.Clear()
            If myData.Rows.Count = 0 Then
                CN_Close(CoN)
                Return False
            End If
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
End Class
