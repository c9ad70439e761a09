' Handles the contour settings, printer labels, product image, currency conversion, tax tooltips
' and key navigation of the product inventory form. Each of the three contour slots is held as a
' code textbox (0 none, 1 chosen at the table, 2 fixed), a value textbox, a combo and a picture.
' Combo changes write the code, and llenarContornos reads the codes back into combos and pictures.
' RevisarInProduce and RevisarInReceta share the module-level connection, command, adapter and
' table, so each closes the connection before returning or handing over. CalcularVmonedas fills
' the converted price labels that Lomuestraaqui reads when it builds its tax tooltip.
Imports MySql.Data.MySqlClient

Partial Public Class invent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only acts while cmdsalvar is enabled, that is while the product is being edited. Each choice
    ''' clears the stored value and picture, so switching modes never keeps an image from the other
    ''' mode. Any text other than the two known options is forced back to code 0 and "Sin Contorno".
    ''' </summary>
    Private Sub cmbacc2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbacc2.SelectedIndexChanged
        If cmdsalvar.Enabled = False Then Exit Sub
        If cmbacc2.Text = "Escoger en Mesa" Then
            txtcod2.Text = 1
            txtacc2.Text = ""
            pbc2.Image = Nothing
        ElseIf cmbacc2.Text = "Contorno Fijo" Then
            txtcod2.Text = 2
            txtacc2.Text = ""
            pbc2.Image = Nothing
        Else
            txtcod2.Text = 0
            cmbacc2.Text = "Sin Contorno"
            txtacc2.Text = ""
            pbc2.Image = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds all three contour slots from their stored codes. Code 1 loads an image only when
    ''' Val of the value is nonzero, from the RCust\Icount folder. Code 2 loads one for any
    ''' non-empty value, from the Data folder. A non-numeric value under code 1 gives Val 0 and so
    ''' no picture. Any code other than 1 or 2 shows "Sin Contorno" with no image.
    ''' </summary>
    Sub llenarContornos()
        If Val(txtcod.Text) = 1 Then
            cmbacc.Text = "Escoger en Mesa"
            pbc.Image = Nothing
            If Val(txtacc.Text) <> 0 Then
                pbc.Image = Returnimage(txtacc.Text, RGlobaL & Empfolder & "RCust\Icount\", ".jpg")
            Else
                pbc.Image = Nothing
            End If
        ElseIf Val(txtcod.Text) = 2 Then
            cmbacc.Text = "Contorno Fijo"
            pbc.Image = Nothing
            If txtacc.Text <> "" Then
                pbc.Image = Returnimage(txtacc.Text, RGlobaL & Empfolder & "Data\", ".jpg")
            Else
                pbc.Image = Nothing
            End If
        Else
            cmbacc.Text = "Sin Contorno"
            pbc.Image = Nothing
        End If
        ' Second slot, same rules as the first, using txtcod1, txtacc1, cmbacc1 and pbc1.
        If Val(txtcod1.Text) = 1 Then
            cmbacc1.Text = "Escoger en Mesa"
            pbc1.Image = Nothing
            If Val(txtacc1.Text) <> 0 Then
                pbc1.Image = Returnimage(txtacc1.Text, RGlobaL & Empfolder & "RCust\Icount\", ".jpg")
            Else
                pbc1.Image = Nothing
            End If
        ElseIf Val(txtcod1.Text) = 2 Then
            cmbacc1.Text = "Contorno Fijo"
            pbc1.Image = Nothing
            If txtacc1.Text <> "" Then
                pbc1.Image = Returnimage(txtacc1.Text, RGlobaL & Empfolder & "Data\", ".jpg")
            Else
                pbc1.Image = Nothing
            End If
        Else
            cmbacc1.Text = "Sin Contorno"
            pbc1.Image = Nothing
        End If
        ' Third slot, same rules, using txtcod2, txtacc2, cmbacc2 and pbc2.
        If Val(txtcod2.Text) = 1 Then
            cmbacc2.Text = "Escoger en Mesa"
            pbc2.Image = Nothing
            If Val(txtacc2.Text) <> 0 Then
                pbc2.Image = Returnimage(txtacc2.Text, RGlobaL & Empfolder & "RCust\Icount\", ".jpg")
            Else
                pbc2.Image = Nothing
            End If
        ElseIf Val(txtcod2.Text) = 2 Then
            cmbacc2.Text = "Contorno Fijo"
            pbc2.Image = Nothing
            If txtacc2.Text <> "" Then
                pbc2.Image = Returnimage(txtacc2.Text, RGlobaL & Empfolder & "Data\", ".jpg")
            Else
                pbc2.Image = Nothing
            End If
        Else
            cmbacc2.Text = "Sin Contorno"
            pbc2.Image = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Maps 1 to 5 to printer labels A to E. Any other number, including 0 or a negative, gives
    ''' "Sin Impresión".
    ''' </summary>
    Function DevComandaSTR(ByVal cipo As Integer) As String
        If cipo = 1 Then
            Return "Impresora A"
        ElseIf cipo = 2 Then
            Return "Impresora B"
        ElseIf cipo = 3 Then
            Return "Impresora C"
        ElseIf cipo = 4 Then
            Return "Impresora D"
        ElseIf cipo = 5 Then
            Return "Impresora E"
        Else
            Return "Sin Impresión"
        End If
    End Function
    ''' <summary>
    ''' Inverse of DevComandaSTR. Any unlisted text, "Sin Impresión" included, gives 0, so the pair
    ''' round-trips for the values 0 to 5.
    ''' </summary>
    Function DevComandaInt(ByVal cipo As String) As Integer
        If cipo = "Impresora A" Then
            Return 1
        ElseIf cipo = "Impresora B" Then
            Return 2
        ElseIf cipo = "Impresora C" Then
            Return 3
        ElseIf cipo = "Impresora D" Then
            Return 4
        ElseIf cipo = "Impresora E" Then
            Return 5
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' The contour dialog opens only for a fixed contour (code 2). Tag is set to the slot number
    ''' before the modal call; the other two pictures use "1" and "2".
    ''' </summary>
    Private Sub pbc1_Click(sender As System.Object, e As System.EventArgs) Handles pbc.Click
        If Val(txtcod.Text) = 2 Then
            contornosI.Tag = "0"
            contornosI.ShowDialog()
        End If
    End Sub

    Private Sub pbc1_Click_1(sender As System.Object, e As System.EventArgs) Handles pbc1.Click
        If Val(txtcod1.Text) = 2 Then
            contornosI.Tag = "1"
            contornosI.ShowDialog()
        End If
    End Sub

    Private Sub pbc2_Click(sender As System.Object, e As System.EventArgs) Handles pbc2.Click
        If Val(txtcod2.Text) = 2 Then
            contornosI.Tag = "2"
            contornosI.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Toolbar shortcut that runs the same handler as the delete-product menu item.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton6.Click
        EliminarProductoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub mncodepeso_Click(sender As System.Object, e As System.EventArgs)
        BalStreCon.ShowDialog()
    End Sub
    ''' <summary>
    ''' While editing, a click inserts a new image. Otherwise it opens the viewer.
    ''' </summary>
    Private Sub pbpicture_Click(sender As System.Object, e As System.EventArgs) Handles pbpicture.Click
        If cmdsalvar.Enabled = True Then
            InsertarImagenDeProductoToolStripMenuItem1.PerformClick()
        Else
            VerImagenDeProductoToolStripMenuItem.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' The viewer works only outside edit mode. It needs a non-empty code and an existing
    ''' Data\&lt;code&gt;.jpg; if either is missing, nothing happens and no message is shown. The
    ''' window is non-modal and titled with the upper-cased code.
    ''' </summary>
    Private Sub VerImagenDeProductoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VerImagenDeProductoToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = "" Then
        ElseIf My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Data\" & txtcode.Text & ".jpg") = False Then
        Else
            invImagenB.pb1.Image = Returnimage(txtcode.Text, RGlobaL & Empfolder & "Data\", ".jpg")
            invImagenB.Text = UCase(txtcode.Text)
            invImagenB.Show()
        End If
    End Sub
    'Funcion que revisa si un producto esta en produccion o en receta disponible
    Friend Function RevisarInProduce(ByVal bfind As String) As Boolean
        ' A failed connection returns False, the same result as "not found", so callers cannot
        ' tell the two apart.
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Return False
        Else
            myData = New DataTable
            myCommand.Connection = CoN
            myCommand.CommandText = "select pxcode FROM produce_prd where pxcode=@bfind;"
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@bfind", bfind)
            myAdapter.SelectCommand = myCommand
            Try
                myAdapter.Fill(myData)
                If myData.Rows.Count = 0 Then
                    CN_Close(CoN)
                    ' The connection is closed first because RevisarInReceta opens it again and
                    ' reuses the same shared command and table. The result is True when the code
                    ' appears in produce_prd or formula_prd.
                    Return RevisarInReceta(bfind)
                End If
                CN_Close(CoN)
                Return True
            Catch ex As Exception
                ' An error during the query closes the connection and is passed on to the caller.
                CN_Close(CoN)
                Throw
            End Try

        End If
    End Function
    ''' <summary>
    ''' Same pattern as RevisarInProduce, but against formula_prd only. A missing row or a failed
    ''' connection returns False; a query error closes the connection and is rethrown.
    ''' </summary>
    Friend Function RevisarInReceta(ByVal bfind As String) As Boolean
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Return False
        Else
            myData = New DataTable
            myCommand.Connection = CoN
            myCommand.CommandText = "select fpcode FROM formula_prd where fpcode=@bfind;"
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@bfind", bfind)
            myAdapter.SelectCommand = myCommand
            Try
                myAdapter.Fill(myData)
                If myData.Rows.Count = 0 Then
                    CN_Close(CoN)
                    Return False
                End If
                CN_Close(CoN)
                Return True
            Catch ex As Exception
                CN_Close(CoN)
                Throw
            End Try

        End If
    End Function

    Private Sub cmbmonedappal_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmonedappal.KeyPress
        ' Enter moves on to txtprecio1 when it is editable, otherwise to txtpr1.
        If e.KeyChar = Chr(13) Then
            If txtprecio1.ReadOnly = False Then
                txtprecio1.Focus()
            Else
                txtpr1.Focus()
            End If
        End If
    End Sub

    Private Sub cmbmonedappal_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbmonedappal.SelectedIndexChanged
        ' The Focused check limits recalculation to changes the user makes, not selections set
        ' from code.
        If cmbmonedappal.Focused = False Then Exit Sub
        CalcularVmonedas()
    End Sub

    Private Sub lblpreciop1_MouseHover(sender As Object, e As System.EventArgs) Handles lblpreciop1.MouseHover
        Lomuestraaqui(1)
    End Sub
    Private Sub lblpreciop2_MouseHover(sender As Object, e As System.EventArgs) Handles lblpreciop2.MouseHover
        Lomuestraaqui(2)
    End Sub

    Sub CalcularVmonedas()
        ' DevMonedaPVPINT result 1 selects Mone1 and 2 selects Mone2; any other value keeps the
        ' main currency Mone. Labels 73 and 75 show the chosen currency, and labels 99 and 100
        ' always show the main one.
        Dim iMon As Integer = DevMonedaPVPINT(cmbmonedappal.Text)
        Dim masMeny As String = Mone.ToString
        Dim masMens As String = Mone.ToString
        Dim i1 As Double
        Dim i2 As Double
        If iMon = 1 Then masMeny = Mone1.ToString Else If iMon = 2 Then masMeny = Mone2.ToString
        Label73.Text = masMeny
        Label75.Text = masMeny
        Label100.Text = Mone.ToString
        Label99.Text = Mone.ToString

        ' A non-numeric price leaves its Double at 0, so the label then shows 0 formatted with
        ' decTot decimals.
        If IsNumeric(txtprecio1.Text) Then i1 = PriceInDifMoneyUP(txtprecio1.Text, iMon)
        If IsNumeric(txtprecio2.Text) Then i2 = PriceInDifMoneyUP(txtprecio2.Text, iMon)
        lblpreciop1.Text = My_Formati(i1, decTot, 1)
        lblpreciop2.Text = My_Formati(i2, decTot, 1)

    End Sub

    ''' <summary>
    ''' Builds a tooltip that shows the displayed converted price with tax removed when yesIva is
    ''' set, or with tax added otherwise. It is rounded to decRen decimals. CDbl on txteiva1 throws
    ''' if the rate text is not numeric.
    ''' </summary>
    Sub Lomuestraaqui(ByVal ilo As Integer)
        Dim smsg As String = ""
        Dim asmall As Double = 0
        Dim aaltera As Double = 0
        Dim apiede As String = ""
        ' This label is replaced by lblpreciop1 or lblpreciop2. For any other argument aaltera
        ' stays 0, so no tooltip is set.
        Dim visor As New Label
        If ilo = 1 Then
            If IsNumeric(lblpreciop1.Text) Then aaltera = lblpreciop1.Text
            visor = lblpreciop1
        ElseIf ilo = 2 Then
            If IsNumeric(lblpreciop2.Text) Then aaltera = lblpreciop2.Text
            visor = lblpreciop2
        End If

        If yesIva = True Then
            apiede = " Precio de Venta sin " & IVApais.ToString
            ' The rate is padded to two integer digits before "1." is prefixed, so 5 becomes
            ' "05.00" and gives 1.05, not 1.5. Removing the comma or the dot covers both decimal
            ' marks: "16,00" or "16.00" becomes "1.1600", and Val reads 1.16. With a 16 rate, a
            ' price of 116 shows 100 here.
            asmall = Math.Round((aaltera / Val("1." & Replace(Replace(Format(CDbl(txteiva1.Text), "00.00"), ",", ""), ".", ""))), decRen) 'reemplazo aqui el formato porque dependiendo de la moneda, el sistema de separación de decimales es diferente
            smsg = Mone.ToString & " " & asmall
        Else
            apiede = " Precio de Venta con " & IVApais.ToString
            ' Same rate factor as above, but multiplied: with a 16 rate, 100 shows 116.
            asmall = Math.Round((aaltera * Val("1." & Replace(Replace(Format(CDbl(txteiva1.Text), "00.00"), ",", ""), ".", ""))), decRen)
            smsg = Mone.ToString & " " & asmall
        End If
        ' No tooltip is set for a zero or non-numeric price, so an earlier tooltip on that label
        ' stays as it was.
        If aaltera > 0 Then 'invierto el resultado de IVA para que se muestre bien y no al revez
            tpl1.SetToolTip(visor, smsg)
            tpl1.ToolTipTitle = apiede
            tpl1.ToolTipIcon = ToolTipIcon.Info
        End If
    End Sub

    Private Sub chkrestringe_CheckedChanged(sender As Object, e As EventArgs) Handles chkrestringe.CheckedChanged
        ' The maximum-pieces field can only be edited while the restriction box is checked.
        If chkrestringe.CheckState = CheckState.Checked Then
            txtpzmax.ReadOnly = False
        Else
            txtpzmax.ReadOnly = True
        End If
    End Sub

    Private Sub txtmaxdesc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmaxdesc.KeyPress
        ' A typed dot or comma is first swapped through Cambiadecimales. Then only digits,
        ' Backspace, Enter, comma and dot get through; Chr(Keys.D0) to Chr(Keys.D9) are "0" to
        ' "9". Any other key is cancelled by setting ChrW(0).
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case Chr(Keys.D0) To Chr(Keys.D9), Chr(Keys.Back)
            Case Chr(Keys.Enter), ","
            Case "."
            Case Else
                e.KeyChar = Microsoft.VisualBasic.ChrW(0)
        End Select
        ' Enter skips the contour combo when the contour group is disabled.
        If e.KeyChar = Chr(Keys.Enter) Then
            If gcont.Enabled = True Then
                cmbacc.Focus()
            Else
                txtalerta.Focus()
            End If
        End If
    End Sub

    Private Sub cmbtipoA_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbtipoA.KeyPress
        ' Enter moves on to the unit combo.
        If e.KeyChar = Chr(Keys.Enter) Then
            cmbuni.Focus()
        End If
    End Sub

    Private Sub cmbtipoA_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbtipoA.SelectedIndexChanged
        ' Only reacts while editing. Product type codes 0 and 1 enable all three contour groups,
        ' and any other type disables them before loExplica runs.
        If cmdsalvar.Enabled = False Then Exit Sub
        Dim ide As Integer = DevTipoProdINT(cmbtipoA.Text)
        If ide = 0 Then
            gcont.Enabled = True
            gcont1.Enabled = True
            gcont2.Enabled = True
        ElseIf ide = 1 Then
            gcont.Enabled = True
            gcont1.Enabled = True
            gcont2.Enabled = True
        Else
            gcont.Enabled = False
            gcont1.Enabled = False
            gcont2.Enabled = False
        End If

        loExplica()
    End Sub
    Private Sub txtprcosto1_TextChanged(sender As Object, e As EventArgs) Handles txtprcosto1.TextChanged
        ' Setting Text on the next line raises TextChanged again while the box still has focus.
        ' The nested call ends once Reemplazardecimales returns text equal to the current text,
        ' because an unchanged value raises no further event.
        If txtprcosto1.Focused = False Then Exit Sub
        txtprcosto1.Text = Reemplazardecimales(txtprcosto1.Text)
        calcularElCosto(True)
    End Sub
    Private Sub txtprcosto2_TextChanged(sender As Object, e As EventArgs) Handles txtprcosto2.TextChanged
        ' Same as txtprcosto1: normalises the decimal mark, then recalculates the cost.
        If txtprcosto2.Focused = False Then Exit Sub
        txtprcosto2.Text = Reemplazardecimales(txtprcosto2.Text)
        calcularElCosto(True)
    End Sub
    Private Sub mnucequivale_Click(sender As System.Object, e As System.EventArgs) Handles mnucequivale.Click
        Dim bRet As Short
        ' Requires a loaded product, no edit in progress and a product currency different from the
        ' main one. An explanation and a Yes/No confirmation come first, so
        ' AfectarPreciosEquivalentes runs only after an explicit Yes.
        If txtcode.Text = "" Then
            MsgBox("¡No hay ningún producto para replicar!", MsgBoxStyle.Exclamation, "No hay producto de ejemplo")
        Else
            If cmdsalvar.Enabled = True Then Exit Sub
            If Mone.ToString = Label73.Text Then
                MsgBox("¡Es la misma Moneda Principal!", MsgBoxStyle.Exclamation, "Moneda identica a la principal")
            Else
                MsgBox("Esta Opción hace que todo el inventario cambie las equivalencias de Moneda Principal a la moneda del producto actual, cambiando los precios al valor correspondiente por el cambio monetario aplicado", MsgBoxStyle.Information, "Cambiar Precios y Equivalencia de Moneda")
                bRet = MsgBox("¿Desea cambiar todo el inventario de moneda principal (" & Mone.ToString & ") a la Moneda de este producto (" & Label73.Text & ") y ajustar los precios de venta?", vbQuestion + vbYesNo, "Confirme para aplicar los cambios")
                If bRet = vbNo Then
                    Exit Sub
                End If
                AfectarPreciosEquivalentes()
            End If
        End If
    End Sub
End Class
