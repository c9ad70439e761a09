' Checks a numeric waiter code, typed on the keyboard or an on-screen keypad, against the
' mesoneros table and decides whether that waiter may serve the table or bar spot shown on the
' ventas form. Keypad buttons feed characters through peticion, and Enter or the "@" key runs
' Ingresar, which queries the row, applies range and assignment rules, and reports the result
' through HRespA and, on success, ventas.lblmesname. valore counts failed attempts and is reset on
' each load.
Imports MySql.Data.MySqlClient
Public Class maximo
    ''' <summary>
    ''' Number of denials in this showing of the form; the form closes when it reaches 3.
    ''' </summary>
    Dim valore As Integer
    Private Sub Ingresar()
        Dim a As Boolean
        Dim x As Integer
        Dim Ty As String
        ' If the connection cannot be opened, the method returns silently and HRespA keeps the
        ' False set at load.
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Exit Sub
        ' Non-numeric input is rejected before any query and does not count toward valore, but the
        ' connection opened above must still be closed.
        If Not IsNumeric(txtpassword.Text) Then
            txtpassword.Text = "" : txtpassword.Focus()
            CN_Close(CoN)
            Exit Sub
        End If
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select vid, vnombre, mb1, mb2, mb3, mb4, vcom1 from mesoneros where vcode = @vcode;"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@vcode", txtpassword.Text)

        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            If myData.Rows.Count() = 0 Then
                Ty = "" : a = False
            Else
                a = True : Ty = myData.Rows(0)("vid").ToString() & "-" & myData.Rows(0)("vnombre").ToString()
                ' vcom1 as 1 makes a accept the code regardless of the range checks below and lets
                ' this waiter take over a spot already assigned to someone else.
                x = Val(myData.Rows(0)("vcom1").ToString())
                ' Table range applies only when mb1 and mb2 are both above zero, and Val turns
                ' empty values into 0, so unset bounds skip the check. Example: mb1=1, mb2=10 and
                ' table 12 gives a = False.
                If ventas.lbltipo.Text = "Mesa" And Val(myData.Rows(0)("mb1").ToString()) > 0 And Val(myData.Rows(0)("mb2").ToString()) > 0 Then
                    If Val(ventas.lbltable.Text) >= Val(myData.Rows(0)("mb1").ToString()) And Val(ventas.lbltable.Text) <= Val(myData.Rows(0)("mb2").ToString()) Then
                        a = True
                    Else : a = False
                    End If
                End If
                ' Same rule for bar spots, using mb3 and mb4 as the bounds.
                If ventas.lbltipo.Text = "Barra" And Val(myData.Rows(0)("mb3").ToString()) > 0 And Val(myData.Rows(0)("mb4").ToString()) > 0 Then
                    If Val(ventas.lbltable.Text) >= Val(myData.Rows(0)("mb3").ToString()) And Val(ventas.lbltable.Text) <= Val(myData.Rows(0)("mb4").ToString()) Then
                        a = True
                    Else : a = False
                    End If
                End If
            End If
            CN_Close(CoN)
            Dim yB As Boolean = False
            ' When no row matched, x stays 0 and Ty is empty, so a remains False.
            If x = 1 Then a = True
            If ventas.lblmesname.Text <> "" Then
                ' Names are compared on their first 25 characters against "vid-vnombre"; a
                ' different waiter already on the spot blocks entry unless vcom1 is 1.
                If Microsoft.VisualBasic.Left(ventas.lblmesname.Text, 25) <> Microsoft.VisualBasic.Left(Ty, 25) Then
                    If x = 0 Then
                        MsgBox("¡Existe un Mesonero asignado a esta mesa o Barra!", vbExclamation, "Mesonero previo Asignado (" & ventas.lblmesname.Text & ")")
                        a = False
                    Else : yB = True : a = True
                    End If
                End If
            End If
            If Not a Then
                HRespA = False : lblpasw.Text = "¡Acceso No Permitido!"
                lblpasw.BackColor = Color.Black
                ' Each denial clears the entry, refocuses it and increments valore.
                txtpassword.Text = "" : txtpassword.Focus() : valore = valore + 1
                If valore = 3 Then
                    Me.Close() : Me.Dispose()
                End If
            Else
                HRespA = True
                ' A waiter with vcom1 = 1 leaves an existing assignment in place; otherwise the
                ' spot is labelled with this waiter.
                If x = 0 Or ventas.lblmesname.Text = "" Then ventas.lblmesname.Text = Ty
                Me.Close() : Me.Dispose()
            End If
        Catch ex As Exception
            ' On a query error the connection is closed and the message shown; HRespA and valore
            ' are left unchanged.
            CN_Close(CoN)
            a = False
            MsgBox(ex.Message, vbCritical, "Error")
        End Try
    End Sub

    Private Sub password_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Resets the result flag and the attempt counter each time the form loads.
        HRespA = False
        valore = 0
        lblpasw.Text = "¡Ingrese su Código/Tarjeta de Acceso!"
        lblpasw.BackColor = MyColorDordaBex
        Me.Text = "Autenticación de " & MesoneroName.ToString
    End Sub
    Private Sub txtpassword_GotFocus(sender As Object, e As EventArgs) Handles txtpassword.GotFocus
        ' Selects the whole entry so the next keystroke replaces it.
        txtpassword.SelectionStart = 0
        txtpassword.SelectionLength = txtpassword.Text.Length
    End Sub

    Private Sub txtpassword_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtpassword.KeyPress
        ' Enter (13) submits, and Esc (27) closes the form with HRespA still False.
        If e.KeyChar = Chr(13) Then Call Ingresar()
        If e.KeyChar = Chr(27) Then Me.Close() : Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close() : Me.Dispose()
    End Sub
    ''' <summary>
    ''' Keypad handler: "&lt;" clears the entry, "@" submits unless it is empty, and any other
    ''' character is appended.
    ''' </summary>
    Sub peticion(lu As Char)
        If lu = "<" Then
            txtpassword.Text = "" : Exit Sub
        End If
        If lu = "@" Then
            If txtpassword.Text = "" Then Exit Sub
            Call Ingresar()
        Else
            txtpassword.Text = txtpassword.Text & lu
        End If
    End Sub

    Private Sub Button37_Click(sender As System.Object, e As System.EventArgs) Handles Button37.Click
        peticion("@")
    End Sub

    Private Sub Button35_Click(sender As System.Object, e As System.EventArgs) Handles Button35.Click
        peticion(",")
    End Sub

    Private Sub Button36_Click(sender As System.Object, e As System.EventArgs) Handles Button36.Click
        peticion("<")
    End Sub

    Private Sub Button34_Click(sender As System.Object, e As System.EventArgs) Handles Button34.Click
        peticion("0")
    End Sub

    Private Sub Button26_Click(sender As System.Object, e As System.EventArgs) Handles Button26.Click
        peticion("1")
    End Sub

    Private Sub Button29_Click(sender As System.Object, e As System.EventArgs) Handles Button29.Click
        peticion("2")
    End Sub

    Private Sub Button33_Click(sender As System.Object, e As System.EventArgs) Handles Button33.Click
        peticion("3")
    End Sub

    Private Sub Button23_Click(sender As System.Object, e As System.EventArgs) Handles Button23.Click
        peticion("4")
    End Sub

    Private Sub Button24_Click(sender As System.Object, e As System.EventArgs) Handles Button24.Click
        peticion("5")
    End Sub

    Private Sub Button25_Click(sender As System.Object, e As System.EventArgs) Handles Button25.Click
        peticion("6")
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        peticion("7")
    End Sub

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        peticion("8")
    End Sub

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        peticion("9")
    End Sub

    Private Sub password_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Puts focus in the code box as soon as the form appears, so keyboard or card input goes
        ' there.
        txtpassword.Focus()
    End Sub
End Class
