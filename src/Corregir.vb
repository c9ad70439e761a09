' Corrects the identifying fields of one entry in the sales book, the purchase book or a summary,
' with the mode chosen by the text of Label3. The Ventas and Compras paths need a passing
' Seguro(71) check. They then write the edited number, control and related fields to the VENTAS or
' lbcompras rows that match lblpedido.Text and the document type shown in Label13. On success they
' close both Libros and this form. Any other mode writes a number into a cell of Libros.dbresumen
' and has Libros rebuild its summary for the emission month.
Imports MySql.Data.MySqlClient

Public Class Corregir

    ''' <summary>
    ''' Leaves the form without writing anything.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim myresp As Int16
        ' MsgBox returns a MsgBoxResult, which is held as Int16 and compared with vbNo.
        myresp = MsgBox("¿Seguro que desea Ejecutar esta Corrección?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Corregir Datos")
        If myresp = vbNo Then
            Exit Sub
        End If
        Dim aFecha As Date
        Dim nvafecha As String
        '**********************************
        If Label3.Text = "Ventas" Then
            'VENTAS ***********************************************************************************
            '*******************************************************************************************
            HRespA = False
            ' HRespA is cleared just before this call, so only a True set by Seguro here lets the
            ' update run; a value left over from an earlier check cannot.
            Call Seguro(71, "")
            If HRespA = False Then Exit Sub
            If Label13.Text = "Nota de Credito #" Then
        ' Credit notes update the VENTAS rows of type NCD for this order with the trimmed number
        ' and control, plus the affected invoice from txtna, which is written untrimmed.
        If CrearVarios("UPDATE VENTAS set fnumero = '" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Trim(txtnumfac.Text)) & "', fnfact2 ='" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Trim(txtcontrol.Text)) & "', fnafec ='" & MySqlHelper.EscapeString(txtna.Text) & "'  where Ftipo ='NCD' and fpedid = '" & MySqlHelper.EscapeString(lblpedido.Text) & "'; ") = True Then
            MsgBox("¡Cambios Realizados Satisfactoriamente!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Corregir Libro de Ventas")
            ' On success the Libros form is closed together with this one rather than refreshed in
            ' place.
            Libros.Close()
            Libros.Dispose()
            Me.Close()
            Me.Dispose()
        Else
            MsgBox("¡Imposible Aplicar Cambios!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Corregir Libro de Ventas")

        End If
            ElseIf Label13.Text = "Nota de Debito #" Then
                ' Debit notes are matched by Ftipo 'NDB' and, like credit notes, also
                ' write the affected invoice.
                If CrearVarios("UPDATE VENTAS set fnumero = '" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Trim(txtnumfac.Text)) & "', fnfact2 ='" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Trim(txtcontrol.Text)) & "', fnafec ='" & MySqlHelper.EscapeString(txtna.Text) & "' where Ftipo ='NDB' and fpedid = '" & MySqlHelper.EscapeString(lblpedido.Text) & "'; ") = True Then
                    MsgBox("¡Cambios Realizados Satisfactoriamente!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Corregir Libro de Ventas")
                    Libros.Close()
                    Libros.Dispose()
                    Me.Close()
                    Me.Dispose()
                Else
                    MsgBox("¡Imposible Aplicar Cambios!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Corregir Libro de Ventas")

                End If
            Else
                ' Any other Label13 text is treated as an invoice, matched by type FCT, and no
                ' affected-invoice field is written.
                If CrearVarios("UPDATE VENTAS set fnumero = '" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Trim(txtnumfac.Text)) & "', fnfact2 ='" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Trim(txtcontrol.Text)) & "'  where Ftipo ='FCT' and fpedid = '" & MySqlHelper.EscapeString(lblpedido.Text) & "'; ") = True Then
                    MsgBox("¡Cambios Realizados Satisfactoriamente!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Corregir Libro de Ventas")
                    Libros.Close()
                    Libros.Dispose()
                    Me.Close()
                    Me.Dispose()
                Else
                    MsgBox("¡Imposible Aplicar Cambios!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Corregir Libro de Ventas")

                End If
            End If
        ElseIf Label3.Text = "Compras" Then
            '*******************************************************************************************
            'COMPRAS ***********************************************************************************
            HRespA = False
            Call Seguro(71, "")
            If HRespA = False Then Exit Sub
            ' Both dates are parsed from the text boxes through eformatTime before the month
            ' comparison.
            aFecha = eformatTime(txtemite.Text)
            Dim bFecha As Date
            bFecha = eformatTime(txtaplica.Text)
            ' Year and month are compared together; the day of either date does not enter this
            ' check.
            If (bFecha.Year * 12 + bFecha.Month) < (aFecha.Year * 12 + aFecha.Month) Then
                ' A month earlier than the emission month is only a warning; the user may still
                ' confirm and keep the date.
                MsgBox("¡El Mes (Fecha)de Aplicación de esta compra es menor al mes(Periodo) en curso!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Fecha de Registro: " & txtaplica.Value & " Fecha de Hoy: " & main.lblfecaja.Text)
                Dim myresp2 As Int16
                myresp2 = MsgBox("Fecha de Emisión: " & txtemite.Value & ", Fecha de Aplicación: " & txtaplica.Value & vbCrLf & "¿Desea Permitir este Cambio? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Fecha de Aplicación distinta a Emisión")
                If myresp2 = vbNo Then
                    txtaplica.Focus()
                    Exit Sub
                End If
            ElseIf (bFecha.Year * 12 + bFecha.Month) > (aFecha.Year * 12 + aFecha.Month) Then
                ' A later month is moved to day 01 of that month. For example, emission in month 3
                ' and application in month 5 of one year give 01 of month 5, written month first
                ' or day first depending on EF_fechas.
                If EF_fechas(txtaplica.Text) = True Then
                    nvafecha = Format(bFecha.Month, "00") & "/" & "01" & "/" & bFecha.Year
                Else
                    nvafecha = "01" & "/" & Format(bFecha.Month, "00") & "/" & bFecha.Year
                End If
                txtaplica.Text = nvafecha
            End If
            If Label13.Text = "Nota de Credito #" Then
                ' Credit notes are lbtipo '1', store their number in lbnnc and also write lbnafec.
                ' Both dates go in as the text now in the boxes, including any adjusted
                ' application date.
                If CrearVarios("UPDATE lbcompras SET lbfechaa = '" & MySqlHelper.EscapeString(txtaplica.Text) & "', lbfecha = '" & MySqlHelper.EscapeString(txtemite.Text) & "', lbnnc = '" & MySqlHelper.EscapeString(txtnumfac.Text) & "', lbctrl ='" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Trim(txtcontrol.Text)) & "', lbnafec ='" & MySqlHelper.EscapeString(txtna.Text) & "' where lbtipo ='1' and lbref = '" & MySqlHelper.EscapeString(lblpedido.Text) & "'; ") = True Then
                    MsgBox("¡Cambios Realizados Satisfactoriamente!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Corregir Libro de Ventas")
                    Libros.Close()
                    Libros.Dispose()
                    Me.Close()
                    Me.Dispose()
                Else
                    MsgBox("¡Imposible Aplicar Cambios!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Corregir Libro de Compras")

                End If
            Else
                ' Invoices are lbtipo '0' and store their number in lbnfac instead.
                If CrearVarios("UPDATE lbcompras SET lbfechaa = '" & MySqlHelper.EscapeString(txtaplica.Text) & "', lbfecha = '" & MySqlHelper.EscapeString(txtemite.Text) & "', lbnfac = '" & MySqlHelper.EscapeString(txtnumfac.Text) & "', lbctrl ='" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Trim(txtcontrol.Text)) & "' where lbtipo ='0' and lbref = '" & MySqlHelper.EscapeString(lblpedido.Text) & "'; ") = True Then
                    MsgBox("¡Cambios Realizados Satisfactoriamente!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Corregir Libro de Ventas")
                    Libros.Close()
                    Libros.Dispose()
                    Me.Close()
                    Me.Dispose()
                Else
                    MsgBox("¡Imposible Aplicar Cambios!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Corregir Libro de Compras")

                End If
            End If
        Else
            ' A non-numeric value is replaced with 0 and focus returns to the box, so nothing is
            ' written until the user retries.
            If Not IsNumeric(txtnumfac.Text) Then
                txtnumfac.Text = 0
                txtnumfac.Focus()
                Exit Sub
            End If
            ' lblpedido.Tag and lblpedido.Text give the column and row of the cell in dbresumen;
            ' Val turns either into 0 if it is not numeric.
            Libros.dbresumen(Val(lblpedido.Tag), Val(lblpedido.Text)).Value = CDbl(txtnumfac.Text)
            aFecha = eformatTime(txtemite.Text)
            ' The period key is month and year only; month 3 of 2024 gives "03/2024".
            Dim totaguar As String = Format(aFecha.Month, "00") & "/" & aFecha.Year
            ' fixResumen runs first, then the summary is pulled again for that period with 0 as
            ' the second argument.
            Libros.fixResumen()
            Libros.Saca_el_resumenVE(totaguar, 0)
            Me.Close()
            Me.Dispose()
        End If
    End Sub


    Private Sub txtnumfac_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnumfac.KeyPress
        ' Keys are filtered only in summary mode; in the Ventas and Compras modes the box accepts
        ' any input.
        If Label3.Text = "Resumen" Then
            If e.KeyChar = "." Or e.KeyChar = "," Then
                ' A typed point or comma is swapped for the character code that Cambiadecimales
                ' returns.
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                ' Digits, both separators, Backspace and Enter pass through unchanged.
                Case "0" To "9", ",", ".", ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    ' Every other key is replaced, so it does not reach the box as typed.
                    e.KeyChar = ""
            End Select
        End If

    End Sub
End Class
