' Shows rows of the Notificaciones table in grid db1, sorted by nfechaa descending, and reloads
' them on each Timer1 tick and after every change. Clicking a row, or pressing Enter afterwards,
' copies its fields into txt1, the labels and txt1.Tag. Those four values (nfechaa, ntime,
' ncuenta, nmesa) then form the WHERE key for the buttons that set ndes to 1 or 0 or delete the
' row. A filter value alumal, chosen from the menu (1 to 5, or 0 for all), limits the grid by
' norden. Column widths and the filter are read from a file under RLocaL at load and written back
' on close.
Imports MySql.Data.MySqlClient

Public Class Comand1
    ''' <summary>
    ''' Index of the grid row last clicked; proceder reads every detail cell from this row, not from
    ''' CurrentRow.
    ''' </summary>
    Dim slrow As Integer
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Returns True only when the query returned rows and they were all processed. It returns False
    ''' on a failed connection (the early Exit Function leaves the default False), on an empty
    ''' table, or on any exception.
    ''' </summary>
    Friend Function Find_noticias() As Boolean

        Dim alumal2 As Boolean
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then


            Exit Function
        End If
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select nfechaa, ntime, nmesa, ncuenta, norden, nchisme, notros, nfrom, ndes, ncmd FROM Notificaciones order by nfechaa desc "

        Try
            myAdapter.Fill(myData)
            ' The grid is cleared only after Fill succeeds, so a failing query keeps the previous
            ' rows on screen. An empty result, by contrast, leaves the grid empty.
            db1.Rows.Clear()
            If myData.Rows.Count > 0 Then
                For i As Integer = 0 To myData.Rows.Count - 1
                    ' Val turns non-numeric norden text into 0, so such rows never match a filter
                    ' and appear only when alumal is 0. Example: with alumal 3, norden "3" is
                    ' shown and norden "" is hidden.
                    If Val(myData.Rows(i).Item("norden").ToString) > 0 And Val(myData.Rows(i).Item("norden").ToString) = alumal Then
                        alumal2 = True
                    Else
                        alumal2 = False
                    End If
                    If alumal = 0 Or alumal2 = True Then
                        ' Values are added in the column order built in ultimosd_Load; the last
                        ' four are upper-cased. Rows.Add returns the new row index used for
                        ' colouring.
                        Dim fila As Integer = db1.Rows.Add(myData.Rows(i).Item("nfechaa").ToString, myData.Rows(i).Item("ntime").ToString, myData.Rows(i).Item("nmesa").ToString, myData.Rows(i).Item("ncuenta").ToString, myData.Rows(i).Item("norden").ToString, myData.Rows(i).Item("nchisme").ToString.ToUpper, myData.Rows(i).Item("notros").ToString.ToUpper, myData.Rows(i).Item("nfrom").ToString.ToUpper, myData.Rows(i).Item("ndes").ToString.ToUpper)
                        ' ndes 1 marks a dispatched entry: the first five cells turn green,
                        ' otherwise they are set white.
                        If Val(myData.Rows(i).Item("ndes").ToString) = 1 Then
                            db1.Item(0, fila).Style.BackColor = Color.LightGreen
                            db1.Item(1, fila).Style.BackColor = Color.LightGreen
                            db1.Item(2, fila).Style.BackColor = Color.LightGreen
                            db1.Item(3, fila).Style.BackColor = Color.LightGreen
                            db1.Item(4, fila).Style.BackColor = Color.LightGreen

                        Else
                            db1.Item(0, fila).Style.BackColor = Color.White
                            db1.Item(1, fila).Style.BackColor = Color.White
                            db1.Item(2, fila).Style.BackColor = Color.White
                            db1.Item(3, fila).Style.BackColor = Color.White
                            db1.Item(4, fila).Style.BackColor = Color.White
                        End If
                    End If
                Next
                ' The connection is closed on each of the three exit paths inside the Try.
                CN_Close(CoN)
                Find_noticias = True
            Else

                CN_Close(CoN)
                Find_noticias = False

            End If

        Catch abc As Exception
            CN_Close(CoN)
            Find_noticias = False


        End Try

    End Function

    ''' <summary>
    ''' The timer is stopped first so a tick cannot reload the grid while widths and filter are
    ''' being saved.
    ''' </summary>
    Private Sub ultimosd_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Timer1.Enabled = False
        Local_Cierra()

        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Columns must exist before Local_inicia, which sizes them by db1.Columns.Count. Their indices
    ''' must match the Rows.Add order in Find_noticias and the cell indices used in proceder.
    ''' </summary>
    Private Sub ultimosd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        db1.Columns.Clear()
        db1.Columns.Add(0, "Fecha")
        db1.Columns.Add(1, "Hora")
        db1.Columns.Add(2, "Ubicación")
        db1.Columns.Add(3, "Cuenta")
        db1.Columns.Add(4, "CMD")
        db1.Columns.Add(5, "Detalle")
        db1.Columns.Add(6, "Area")
        db1.Columns.Add(7, "Desde")
        db1.Columns.Add(8, "Estado")

        Timer1.Enabled = True
        Local_inicia()

        Find_noticias()
        ' Starts with empty details, so the action buttons do nothing until a row is picked.
        clearlog()


    End Sub

 
    Private Sub db1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.Click
        If db1.Rows.Count < 1 Then Exit Sub
        slrow = db1.CurrentRow.Index
        proceder()

    End Sub

    Private Sub db1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles db1.KeyPress
        ' slrow can be stale after a timer reload shrinks the grid, hence the bound check. Enter
        ' (character 13) re-shows the last clicked row.
        If db1.Rows.Count < 1 OrElse slrow >= db1.Rows.Count Then Exit Sub
        If e.KeyChar = Chr(13) Then proceder()

    End Sub
    ''' <summary>
    ''' txt1.Tag gets nfechaa, lblcontrol ntime, lblubica nmesa and LblCuenta ncuenta. Column 8
    ''' holds ndes: 1 gives "Despachada", anything else "Pendiente".
    ''' </summary>
    Private Sub proceder()
        If db1.Rows.Count < 1 Then Exit Sub
        ' Rows with an empty date cell are ignored and the previous details stay.
        If db1.Item(0, slrow).Value <> "" Then
            txt1.Tag = db1.Item(0, slrow).Value
            lblcontrol.Text = db1.Item(1, slrow).Value

            lblubica.Text = db1.Item(2, slrow).Value
            LblCuenta.Text = db1.Item(3, slrow).Value
            If db1.Item(8, slrow).Value = 1 Then
                txt1.Text = "Despachada " & db1.Item(0, slrow).Value & " " & db1.Item(1, slrow).Value & " " & db1.Item(2, slrow).Value & " " & db1.Item(3, slrow).Value
                lblestado.Text = "Despachada"
            Else
                txt1.Text = "Pendiente " & db1.Item(0, slrow).Value & " " & db1.Item(1, slrow).Value & " " & db1.Item(2, slrow).Value & " " & db1.Item(3, slrow).Value
                lblestado.Text = "Pendiente"
            End If
            ' Appends column 6 (notros) as Area, column 7 (nfrom) as Equipo, then column 5
            ' (nchisme) as the body.
            txt1.Text = txt1.Text & vbCrLf & "Area: " & db1.Item(6, slrow).Value & "   Equipo:  " & db1.Item(7, slrow).Value & vbCrLf
            txt1.Text = txt1.Text & db1.Item(5, slrow).Value & vbCrLf


        End If

    End Sub

 
    ''' <summary>
    ''' Reloads with the current filter without calling clearlog. The shown details and key stay,
    ''' while slrow may now point to a different row.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Find_noticias()
    End Sub

 
    ''' <summary>
    ''' Writes one width per line in column order, then "Yi" followed by the filter, e.g. nine
    ''' widths and "Yi3". Errors are swallowed, and file number 1 is closed in Finally.
    ''' </summary>
    Private Sub Local_Cierra()
        Try
            FileOpen(1, RLocaL + "CM2S2LI.DAT", OpenMode.Output)
            For x As Integer = 0 To db1.Columns.Count - 1
                PrintLine(1, db1.Columns(x).Width)

            Next
            PrintLine(1, "Yi" + CStr(alumal))
            FileClose(1)

        Catch ex As Exception
        Finally
            FileClose(1)
        End Try

    End Sub
    ''' <summary>
    ''' Filter for Find_noticias: 0 shows every row, 1 to 5 only rows whose norden equals it.
    ''' </summary>
    Dim alumal As Integer
    Private Sub Local_inicia()
        Dim a() As String
        ReDim a(20)
        Dim i As Integer

        If My.Computer.FileSystem.FileExists(RLocaL + "CM2S2LI.DAT") = False Then GoTo llegoaqui5

        Try
            FileOpen(1, RLocaL + "CM2S2LI.DAT", OpenMode.Input)

            Do While EOF(1) = False
                a(i) = LineInput(1)
                i = i + 1
            Loop
            i = 0
            For x As Integer = 0 To db1.Columns.Count - 1
                db1.Columns(x).Width = Val(a(i))
                i = i + 1
            Next
            If Microsoft.VisualBasic.Left(a(i), 2) = "Yi" Then
                alumal = Val(Mid$(a(i), 3))

            Else
                alumal = 0
            End If
            ' Syncs the menu checks with the loaded filter; the Catch path resets widths to 100
            ' and alumal to 0 without calling it.
            MarcarAqui()
            FileClose(1)

        Catch ex As Exception
            For x As Integer = 0 To db1.Columns.Count - 1
                db1.Columns(x).Width = 100

            Next
            alumal = 0
        Finally
            FileClose(1)
        End Try
llegoaqui5:
    End Sub

    ''' <summary>
    ''' Unchecks all six items, then checks one; any value outside 1 to 5 checks the "all" item.
    ''' </summary>
    Private Sub MarcarAqui()
        SoloComandaAToolStripMenuItem.Checked = False
        SoloComandaBToolStripMenuItem.Checked = False
        SoloComandaCToolStripMenuItem.Checked = False
        SoloComandaDToolStripMenuItem.Checked = False
        SoloComandaEToolStripMenuItem.Checked = False
        TodasLasComandasToolStripMenuItem.Checked = False

        If alumal = 1 Then
            SoloComandaAToolStripMenuItem.Checked = True
        Else
            If alumal = 2 Then
                SoloComandaBToolStripMenuItem.Checked = True
            Else
                If alumal = 3 Then
                    SoloComandaCToolStripMenuItem.Checked = True
                Else
                    If alumal = 4 Then
                        SoloComandaDToolStripMenuItem.Checked = True
                    Else
                        If alumal = 5 Then
                            SoloComandaEToolStripMenuItem.Checked = True
                        Else

                            TodasLasComandasToolStripMenuItem.Checked = True
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the rows matching the four key fields, each passed through MySqlHelper.EscapeString
    ''' before going inside a quoted literal. LblCuenta is not checked, so an empty account matches
    ''' only rows with empty ncuenta.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If txt1.Tag = "" Then Exit Sub
        If lblcontrol.Text = "" Then Exit Sub
        If lblubica.Text = "" Then Exit Sub
        ' On a True result the details are cleared and the grid reloaded; otherwise a message is
        ' shown and the details remain.
        If CrearVarios("delete from Notificaciones where nfechaa ='" & MySqlHelper.EscapeString(CStr(txt1.Tag)) & "' and ntime ='" & MySqlHelper.EscapeString(lblcontrol.Text) & "'and ncuenta ='" & MySqlHelper.EscapeString(LblCuenta.Text) & "' and nmesa ='" & MySqlHelper.EscapeString(lblubica.Text) & "'; ") = True Then
            clearlog()
            Find_noticias()
        Else
            MsgBox("¡No se pudo ejecutar la Orden!", vbExclamation, "Marcar como Despachado")
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Reuses the menu exit handler so both close paths behave the same.
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Sets ndes to '1' for the selected key, refusing when the details already say "Despachada".
    ''' </summary>
    Private Sub bt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt1.Click
        If lblestado.Text = "Despachada" Then
            MsgBox("¡Ya está despachada esta orden!", vbExclamation, "Orden Despachada")
            Exit Sub
        End If
        If txt1.Tag = "" Then Exit Sub
        If lblcontrol.Text = "" Then Exit Sub
        If lblubica.Text = "" Then Exit Sub
        If CrearVarios("UPDATE Notificaciones SET ndes ='1' where nfechaa ='" & MySqlHelper.EscapeString(CStr(txt1.Tag)) & "' and ntime ='" & MySqlHelper.EscapeString(lblcontrol.Text) & "'and ncuenta ='" & MySqlHelper.EscapeString(LblCuenta.Text) & "' and nmesa ='" & MySqlHelper.EscapeString(lblubica.Text) & "';") = True Then
            clearlog()
            Find_noticias()
        Else
            MsgBox("¡No se pudo ejecutar la Orden!", vbExclamation, "Marcar como Despachado")
        End If
    End Sub
    ''' <summary>
    ''' Clearing txt1.Tag and the labels is what makes the three action buttons exit early until
    ''' another row is chosen.
    ''' </summary>
    Private Sub clearlog()
        txt1.Text = ""
        txt1.Tag = ""
        lblcontrol.Text = ""
        lblubica.Text = ""
        LblCuenta.Text = ""
        lblestado.Text = ""

    End Sub

    ''' <summary>
    ''' Sets ndes back to '0' for the selected key, with no state check and with the same failure
    ''' message as the dispatch button.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If txt1.Tag = "" Then Exit Sub
        If lblcontrol.Text = "" Then Exit Sub
        If lblubica.Text = "" Then Exit Sub
        If CrearVarios("UPDATE Notificaciones SET ndes ='0' where nfechaa ='" & MySqlHelper.EscapeString(CStr(txt1.Tag)) & "' and ntime ='" & MySqlHelper.EscapeString(lblcontrol.Text) & "'and ncuenta ='" & MySqlHelper.EscapeString(LblCuenta.Text) & "' and nmesa ='" & MySqlHelper.EscapeString(lblubica.Text) & "'; ") = True Then
            clearlog()
            Find_noticias()
        Else
            MsgBox("¡No se pudo ejecutar la Orden!", vbExclamation, "Marcar como Despachado")
        End If

    End Sub

    ''' <summary>
    ''' Each filter item sets alumal, updates the checks and reloads at once; Local_Cierra saves the
    ''' value on close.
    ''' </summary>
    Private Sub SoloComandaAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoloComandaAToolStripMenuItem.Click
        alumal = 1
        MarcarAqui()
        Find_noticias()
    End Sub

    Private Sub SoloComandaBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoloComandaBToolStripMenuItem.Click
        alumal = 2
        MarcarAqui()
        Find_noticias()
    End Sub

    Private Sub TodasLasComandasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodasLasComandasToolStripMenuItem.Click
        alumal = 0
        MarcarAqui()
        Find_noticias()
    End Sub

    Private Sub SoloComandaCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoloComandaCToolStripMenuItem.Click
        alumal = 3
        MarcarAqui()
        Find_noticias()
    End Sub

    Private Sub SoloComandaDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoloComandaDToolStripMenuItem.Click
        alumal = 4
        MarcarAqui()
        Find_noticias()
    End Sub

    Private Sub SoloComandaEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoloComandaEToolStripMenuItem.Click
        alumal = 5
        MarcarAqui()
        Find_noticias()
    End Sub
End Class
