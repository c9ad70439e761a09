''' <summary>
''' Lets the user set four tax rates and writes them into the rate columns of stored records. On
''' load, the form's Tag and the current values Iva1 to Iva4 fill the title, the labels and the four
''' text boxes. Each box filters keystrokes, and Enter moves focus along the chain txtiva1, txtiva2,
''' txtiva3, txtiva4, BtnOK. On OK, the caption of BtnOK picks the mode. In "Cambiar Tasa" mode, one
''' table chosen by Tag is updated using a condition taken from lblcmd. Otherwise the ventas,
''' lbcompras and lista_gastos tables are all updated for the month shown in lblmonth.
''' </summary>
Public Class AjustIva

    Private Sub AjustIva_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Only the Tag "LV12" gets the adjust title; any other Tag, including "LC12", gets the
        ' "not detected" title.
        If Me.Tag = "LV12" Then

            Me.Text = "Ajustar Tasas de " + IVApais.ToString

        Else

            Me.Text = "Tasas de " + IVApais.ToString + " No detectadas"

        End If

        ' Each label is the value of IVApais followed by its slot number 1 to 4.
        l1.Text = IVApais.ToString + " 1"
        l2.Text = IVApais.ToString + " 2"
        l3.Text = IVApais.ToString + " 3"
        l4.Text = IVApais.ToString + " 4"

        ' The boxes start with the current rates, so BtnOK writes them back unchanged unless the
        ' user edits them.
        txtiva1.Text = Iva1
        txtiva2.Text = Iva2
        txtiva3.Text = Iva3
        txtiva4.Text = Iva4

        Dim limitechar As Integer = 0

    End Sub

    Private Sub txtiva1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtiva1.KeyPress

        ' Chr(46) is '.' and Chr(44) is ','. Either one is replaced by the character whose code
        ' Cambiadecimales returns for it.
        If e.KeyChar = Chr(46) Or e.KeyChar = Chr(44) Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If


        ' Digits, backspace (ChrW(8)), Enter, comma and period pass through unchanged. Any other
        ' key becomes Chr(0) and is dropped.
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8)
            Case ChrW(Keys.Return)
            Case ","c, "."c
            Case Else
                e.KeyChar = Chr(0)
        End Select

        ' Enter moves on to the next box so the rates can be typed in order without the mouse.
        If e.KeyChar = ChrW(Keys.Return) Then _
        txtiva2.Focus()

    End Sub


    Private Sub txtiva1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtiva1.LostFocus

        ' Text that IsNumeric rejects, such as "" or "1,2,3", is replaced by "0" when the box
        ' loses focus.
        If Not IsNumeric(txtiva1.Text) Then
            txtiva1.Text = 0
        End If

    End Sub

    ''' <summary>
    ''' Same key filter as txtiva1; Enter moves focus to txtiva3.
    ''' </summary>
    Private Sub txtiva2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtiva2.KeyPress

        If e.KeyChar = Chr(46) Or e.KeyChar = Chr(44) Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        Select Case e.KeyChar
            Case "0" To "9", ChrW(8)
            Case ChrW(Keys.Return)
            Case ","c, "."c
            Case Else
                e.KeyChar = Chr(0)
        End Select

        If e.KeyChar = ChrW(Keys.Return) Then _
        txtiva3.Focus()

    End Sub

    Private Sub txtiva2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtiva2.LostFocus

        If Not IsNumeric(txtiva2.Text) Then
            txtiva2.Text = 0
        End If

    End Sub

    ''' <summary>
    ''' Same key filter as txtiva1; Enter moves focus to txtiva4.
    ''' </summary>
    Private Sub txtiva3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtiva3.KeyPress

        If e.KeyChar = Chr(46) Or e.KeyChar = Chr(44) Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        Select Case e.KeyChar
            Case "0" To "9", ChrW(8)
            Case ChrW(Keys.Return)
            Case ","c, "."c
            Case Else
                e.KeyChar = Chr(0)
        End Select

        If e.KeyChar = ChrW(Keys.Return) Then _
        txtiva4.Focus()


    End Sub

    Private Sub txtiva3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtiva3.LostFocus

        If Not IsNumeric(txtiva3.Text) Then
            txtiva3.Text = 0
        End If

    End Sub

    ''' <summary>
    ''' Same key filter as txtiva1; Enter ends the chain on BtnOK.
    ''' </summary>
    Private Sub txtiva4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtiva4.KeyPress

        If e.KeyChar = Chr(46) Or e.KeyChar = Chr(44) Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        Select Case e.KeyChar
            Case "0" To "9", ChrW(8)
            Case ChrW(Keys.Return)
            Case ","c, "."c
            Case Else
                e.KeyChar = Chr(0)
        End Select

        If e.KeyChar = ChrW(Keys.Return) Then _
        BtnOK.Focus()


    End Sub

    Private Sub txtiva4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtiva4.LostFocus

        If Not IsNumeric(txtiva4.Text) Then
            txtiva4.Text = 0
        End If

    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click

        ' Any box still holding non-numeric text falls back to its original rate, so every later
        ' CDbl call gets a number.
        If Not IsNumeric(txtiva1.Text) Then
            txtiva1.Text = Iva1
        End If
        If Not IsNumeric(txtiva2.Text) Then
            txtiva2.Text = Iva2
        End If
        If Not IsNumeric(txtiva3.Text) Then
            txtiva3.Text = Iva3
        End If
        If Not IsNumeric(txtiva4.Text) Then
            txtiva4.Text = Iva4
        End If

        Dim swr As Integer = 0
        Dim cod As Boolean = Nothing
        Dim Monthi As String = Nothing

        ' The button caption, not the Tag, picks between updating a single table and updating all
        ' three monthly tables.
        If BtnOK.Text = "Cambiar Tasa" Then
            ' The text of lblcmd is appended as-is after "where", so it must already be a valid
            ' SQL condition.
            Monthi = lblcmd.Text
            If Me.Tag = "LV12" Then
                ' Each rate goes through CDbl, then back to text, then has commas swapped for
                ' dots. In a culture that uses a comma as the decimal mark, "21,5" becomes 21.5,
                ' then "21,5", then "21.5", which SQL reads as a number.
                cod = CrearVarios("UPDATE ventas set fvaliv1=" & _
                                  Replace(CDbl(txtiva1.Text), ",", ".") & _
                                  ",fvaliv2=" & _
                                  Replace(CDbl(txtiva2.Text), ",", ".") & _
                                  ",fvaliv3=" & _
                                  Replace(CDbl(txtiva3.Text), ",", ".") & _
                                  ",fvaliv4=" & _
                                  Replace(CDbl(txtiva4.Text), ",", ".") & _
                                  " where " & Monthi & ";")

                If cod = True Then
                    MsgBox("¡Cambio ejecutado Satisfactoriamente!", MsgBoxStyle.Information, "Tasa de " + IVApais.ToString)
                End If
            ElseIf Me.Tag = "LC12" Then
                ' With Tag "LC12" the same four rates go to the lbv columns of lbcompras. A Tag
                ' that is neither value runs no update.
                cod = CrearVarios("UPDATE lbcompras set lbvaliv1=" & _
                                  Replace(CDbl(txtiva1.Text), ",", ".") & _
                                  ",lbvaliv2=" & _
                                  Replace(CDbl(txtiva2.Text), ",", ".") & _
                                  ",lbvaliv3=" & _
                                  Replace(CDbl(txtiva3.Text), ",", ".") & _
                                  ",lbvaliv4=" & _
                                  Replace(CDbl(txtiva4.Text), ",", ".") & _
                                  " where " & Monthi & ";")

                If cod = True Then
                    MsgBox("¡Cambio ejecutado Satisfactoriamente!", MsgBoxStyle.Information, "Tasa de " + IVApais.ToString)
                End If
            End If
        Else

            ' The result of EF_fechas picks how the month key is cut from the date text. For a
            ' value shaped "AA/BB/CCCC", the CONCAT form gives "AA/CCCC" and substring(x,4,11)
            ' gives "BB/CCCC". Either result is compared with lblmonth.
            If EF_fechas("28/01/2013") = True Then
                Monthi = "CONCAT(substring(fdate,1,2), '/', substring(fdate,7,4)) = '" & Me.lblmonth.Text & "'"
            Else
                Monthi = "substring(fdate,4,11)='" & Me.lblmonth.Text & "'"
            End If

            ' Each of the three updates runs whatever the result of the one before; cod is
            ' overwritten each time.
            cod = CrearVarios("UPDATE ventas set fvaliv1=" & _
                                  Replace(CDbl(txtiva1.Text), ",", ".") & _
                                  ",fvaliv2=" & _
                                  Replace(CDbl(txtiva2.Text), ",", ".") & _
                                  ",fvaliv3=" & _
                                  Replace(CDbl(txtiva3.Text), ",", ".") & _
                                  ",fvaliv4=" & _
                                  Replace(CDbl(txtiva4.Text), ",", ".") & _
                                  " where " & Monthi & ";")

            If cod = True Then
                swr += 1
            End If

            ' Same choice as for ventas, applied to the lbfecha column of lbcompras.
            If EF_fechas("28/01/2013") = True Then
                Monthi = "CONCAT(substring(lbfecha,1,2), '/', substring(lbfecha,7,4)) = '" & Me.lblmonth.Text & "'"
            Else
                Monthi = "substring(lbfecha,4,11)='" & Me.lblmonth.Text & "'"
            End If

            cod = CrearVarios("UPDATE lbcompras set lbvaliv1=" & _
                                  Replace(CDbl(txtiva1.Text), ",", ".") & _
                                  ",lbvaliv2=" & _
                                  Replace(CDbl(txtiva2.Text), ",", ".") & _
                                  ",lbvaliv3=" & _
                                  Replace(CDbl(txtiva3.Text), ",", ".") & _
                                  ",lbvaliv4=" & _
                                  Replace(CDbl(txtiva4.Text), ",", ".") & _
                                  " where " & Monthi & ";")

            If cod = True Then
                swr += 1
            End If

            ' Same choice again, applied to the gfecha column of lista_gastos.
            If EF_fechas("28/01/2013") = True Then
                Monthi = "CONCAT(substring(gfecha,1,2), '/', substring(gfecha,7,4)) = '" & Me.lblmonth.Text & "'"
            Else
                Monthi = "substring(gfecha,4,11)='" & Me.lblmonth.Text & "'"
            End If

            cod = CrearVarios("UPDATE lista_gastos set gvaliv1=" & _
                                  Replace(CDbl(txtiva1.Text), ",", ".") & _
                                  ",gvaliv2=" & _
                                  Replace(CDbl(txtiva2.Text), ",", ".") & _
                                  ", gvaliv3=" & _
                                  Replace(CDbl(txtiva3.Text), ",", ".") & _
                                  ", gvaliv4=" & _
                                  Replace(CDbl(txtiva4.Text), ",", ".") & _
                                  " where " & Monthi & ";")

            If cod = True Then
                swr += 1
            End If
        End If

        ' The form closes whether or not any update reported success. Only the "Cambiar Tasa" mode
        ' shows a message, and only on success.
        Me.Close()
        Me.Dispose()

    End Sub


End Class
