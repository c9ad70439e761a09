' Computes sale prices for a purchase line, deletes purchases, and filters the keys typed into the
' discount boxes. Prices come either from a markup applied to the full cost plus tax, or from
' typed prices, from which the markups are worked back. llenarCeldaIva must run first when tax
' applies, because CalculoPreciosVenta reads the rate back from txteiva1. Deletion acts on the
' grid row slrow or on the purchase loaded in the form (lblcompran). It needs the confirmation
' from Seguro through HRespA, removes rows from two tables and a .dat file, then resets the form
' and reloads the current month.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Partial Public Class compras
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps the tax label to one of four rates, with any other text giving 0. The rate is written
    ''' into txteiva1 for the price calculation to read.
    ''' </summary>
    Private Sub llenarCeldaIva()

        Dim celdaIva As Double = 0

        If lblivapventa.Text = "IVA1" Then
            celdaIva = Iva1
        ElseIf lblivapventa.Text = "IVA2" Then
            celdaIva = Iva2
        ElseIf lblivapventa.Text = "IVA3" Then
            celdaIva = Iva3
        ElseIf lblivapventa.Text = "IVA4" Then
            celdaIva = Iva4
        Else
            celdaIva = 0
        End If

        txteiva1.Text = celdaIva

    End Sub

    Private Sub CalculoPreciosVenta()

        ' Each guard exits silently and leaves every price field unchanged: non-numeric or
        ' non-positive cost, blank tax label or blank mode.
        If Not (IsNumeric(lblelcostofull.Text)) Then
            Exit Sub
        End If

        If CDbl(lblelcostofull.Text) <= 0 Then
            Exit Sub
        End If
        If lblivapventa.Text = "" Then
            Exit Sub
        End If

        If cmbmelocambia.Text = "" Then
            Exit Sub
        End If

        Dim lcqty As Double = 0
        If IsNumeric(lblqtyempaque.Text) Then
            lcqty = CDbl(lblqtyempaque.Text)
        End If

        Dim ocostoConIva As Double = 0
        Dim ocpocon As Double
        Dim elprecio As Double

        ocostoConIva = 0
        ' When tax is off the rate stays 0, so the multiplier below is "1.0000" and prices carry
        ' no tax.
        If yesIva = True Then
            ocostoConIva = CDbl(txteiva1.Text)
        End If

        ' In this mode the typed markups produce the prices; any other mode text takes the typed
        ' prices and derives the markups from them.
        If cmbmelocambia.Text = "Definiendo el Porcentaje de Ganancia" Then

            '-------------------------SI DEFINE PORCENTAJES DE GANANCIA
            txtpr1.Text = Reemplazardecimales(txtpr1.Text)

            ' A non-numeric markup is reset to 0 so the CDbl in the next test cannot throw, and
            ' the related price fields are zeroed with it.
            If Not IsNumeric(txtpr1.Text) Then
                txtpr1.Text = 0
                txtprecio1.Text = 0
                lblpreciop1.Text = 0
            End If

            ' With a positive markup, lblpreciop1 holds the taxed price rounded to decRen
            ' decimals. txtprecio1 holds that value passed through PriceInDifMoneyDown with
            ' lblmonedasem, formatted to decTot decimals.
            If CDbl(txtpr1.Text) > 0 Then
                ' The tax multiplier is built as text. The rate is padded to two integer digits
                ' and any comma or dot is dropped. So 16 gives "1.1600", read as 1.16, and 12.5
                ' gives 1.125. A rate of 5 gives 1.05 rather than 1.5, and 0 gives 1.
                ' Only rates below 100 fit this pattern.
                lblpreciop1.Text = Math.Round((DevPrecioVal(CDbl(lblelcostofull.Text), CDbl(txtpr1.Text), "+") * (Val("1." + Replace(Replace(Format(ocostoConIva, "00.00"), ",", ""), ".", "")))), decRen)
                txtprecio1.Text = My_Formati(PriceInDifMoneyDown(lblpreciop1.Text, Val(lblmonedasem.Text)), decTot, 0)
            Else
                txtprecio1.Text = 0
            End If

            txtpr2.Text = Reemplazardecimales(txtpr2.Text)

            If Not IsNumeric(txtpr2.Text) Then
                txtpr2.Text = 0
                txtprecio2.Text = 0
                lblpreciop2.Text = 0
            End If

            ' Second price level, computed exactly as the first from txtpr2.
            If CDbl(txtpr2.Text) > 0 Then
                lblpreciop2.Text = Math.Round((DevPrecioVal(CDbl(lblelcostofull.Text), CDbl(txtpr2.Text), "+") * (Val("1." + Replace(Replace(Format(ocostoConIva, "00.00"), ",", ""), ".", "")))), decRen)
                txtprecio2.Text = My_Formati(PriceInDifMoneyDown(lblpreciop2.Text, Val(lblmonedasem.Text)), decTot, 0)
            Else
                txtprecio2.Text = 0
            End If

        Else

            '------------------SI DEFINE LOS PRECIOS DE VENTA
            txtprecio1.Text = Reemplazardecimales(txtprecio1.Text)

            ' Reverse mode: a non-numeric typed price is zeroed together with its markup and
            ' label.
            If Not IsNumeric(txtprecio1.Text) Then
                txtprecio1.Text = 0
                txtpr1.Text = 0
                lblpreciop1.Text = 0
            End If

            ' The label is recomputed from the typed price through PriceInDifMoneyUP even when
            ' that price is 0, so it always follows txtprecio1.
            lblpreciop1.Text = My_Formati(PriceInDifMoneyUP(CDbl(txtprecio1.Text), Val(lblmonedasem.Text)), decTot, 1)

            If CDbl(txtprecio1.Text) > 0 Then
                ' Dividing by the tax multiplier gives the pre-tax price; with a rate of 16, a
                ' label of 116 gives 100. The multiplier text always starts with "1.", so it is
                ' never below 1 and the division cannot be by zero. DevPorcent then compares the
                ' pre-tax price with the cost to give the markup.
                ocpocon = lblpreciop1.Text / (Val("1." + Replace(Replace(Format(ocostoConIva, "00.00"), ",", ""), ".", "")))
                txtpr1.Text = DevPorcent(CDbl(lblelcostofull.Text), ocpocon)
            Else
                txtpr1.Text = 0
            End If



            ' Second typed price, handled the same way as the first.
            txtprecio2.Text = Reemplazardecimales(txtprecio2.Text)

            If Not IsNumeric(txtprecio2.Text) Then
                txtprecio2.Text = 0
                txtpr2.Text = 0
                lblpreciop2.Text = 0
            End If


            lblpreciop2.Text = My_Formati(PriceInDifMoneyUP(CDbl(txtprecio2.Text), Val(lblmonedasem.Text)), decTot, 1)

            If CDbl(txtprecio2.Text) > 0 Then
                elprecio = lblpreciop2.Text / (Val("1." + Replace(Replace(Format(ocostoConIva, "00.00"), ",", ""), ".", "")))
                txtpr2.Text = DevPorcent(CDbl(lblelcostofull.Text), elprecio)
            Else
                txtpr2.Text = 0
            End If

        End If

    End Sub

    ''' <summary>
    ''' Nothing or DBNull gives an empty string, and each single quote is doubled so the value can
    ''' sit inside a quoted SQL literal; a'b becomes a''b.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
        Return Replace(CStr(valor), "'", "''")
    End Function

    ''' <summary>
    ''' choper 2 deletes an unapplied purchase chosen in the grid. Any other value deletes an
    ''' applied purchase, and only choper 0 also reverses its stock. The function returns True only
    ''' when the lista_compras delete succeeds; every early exit, including Exit Function, returns
    ''' False.
    ''' </summary>
    Public Function deletecompras(choper As Integer) As Boolean

        ' Deletion is refused while either button shows a purchase is being entered.
        If tlsalvar.Enabled = True Or btnfinpaso1.Enabled = True Then
            MsgBox("¡Se esta ejecutando una compra en este momento!", MsgBoxStyle.Exclamation, "Compras")
            Return False
        End If

        ' Checked before any cell of row slrow is read.
        If Dbcompra.RowCount = 0 Then
            Return False
        End If

        Dim twhile As Short

        If choper = 2 Then
            ' Column 14 holds the status; applied purchases are refused on this path.
            If Dbcompra.Item(14, slrow).Value = "Aplicada" Then
                MsgBox("¡Esta Compra está aplicada!", MsgBoxStyle.Exclamation, "Compra Aplicada")
                Return False
            End If

            ' Column 13 marks a purchase as in use. Choosing Cancel (2) on the warning ends the
            ' function with False.
            If Dbcompra.Item(13, slrow).Value = "En Uso" And tlsalvar.Enabled = False Then

                twhile = MsgBox("¡Esta compra Ref. # " & Dbcompra.Item(0, slrow).Value & ",aparece (En Uso) si desea eliminarla de cualquier forma" & vbNewLine & "verifique que ningun otro usuario la este utilizando!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "Compras")
                If twhile = 2 Then
                    Exit Function
                End If
            End If

            twhile = MsgBox("¿Confirme que desea eliminar esta compra?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Compras")
            If twhile = MsgBoxResult.No Then
                Return False
            End If

            ' HRespA is cleared first, so deletion goes ahead only if Seguro sets it to True.
            HRespA = False
            Seguro(55, "")
            If HRespA = False Then Return False

            ' Only the lista_compras delete decides success. The lbcompras delete and the removal
            ' of the purchase's .dat file under Servicios follow it without being checked.
            If CrearVarios("delete from lista_compras where buy_codigo='" & SqlTexto(Dbcompra.Item(0, slrow).Value) & "' ;") = True Then


                CrearVarios("delete from lbcompras where lbref ='" & SqlTexto(Dbcompra.Item(0, slrow).Value) & "' ;", 1)

                If My.Computer.FileSystem.FileExists(RGlobaL + Empfolder + "Servicios\" & Dbcompra.Item(0, slrow).Value & ".dat") Then
                    My.Computer.FileSystem.DeleteFile(RGlobaL + Empfolder + "Servicios\" & Dbcompra.Item(0, slrow).Value & ".dat")
                End If

                ' The grid is reloaded for the current month, so slrow no longer refers to the
                ' deleted row.
                cmbmoving.Text = "MES ACTUAL"
                CargarCompras(date1.Text, date2.Text, "MES ACTUAL", 2, False)

                Return True
            Else
                MsgBox("¡Imposible Eliminar la Compra Solicitada!", MsgBoxStyle.Exclamation, "No se puede Eliminar Compra")
                Return False
            End If

        Else

            ' Unapplied purchases return False here with no message.
            If Dbcompra.Item(14, slrow).Value <> "Aplicada" Then
                Return False
            End If
            MsgBox("¡Esta compra ya fué aplicada sobre el inventario!", MsgBoxStyle.Exclamation, "Compra Aplicada")
            twhile = MsgBox("¿Confirme que desea eliminar esta compra?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Compras")

            If twhile = MsgBoxResult.No Then
                Return False
            End If

            Seguro(55, "")
            If HRespA = False Then Return False
            ' When edondition is set, the loaded purchase is deleted without reversing its stock.
            If edondition = True Then

                If CrearVarios("delete from lista_compras where buy_codigo='" + SqlTexto(lblcompran.Text) + "' ;") = True Then
                    CrearVarios("delete from lbcompras where lbref ='" + SqlTexto(lblcompran.Text) + "' ;", 1)

                    If My.Computer.FileSystem.FileExists(RGlobaL + Empfolder + "Servicios\" + lblcompran.Text + ".dat") Then
                        My.Computer.FileSystem.DeleteFile(RGlobaL + Empfolder + "Servicios\" + lblcompran.Text + ".dat")
                    End If

                    ' The form returns to its idle state: it is cleared, the first tab is shown,
                    ' and the panel and action buttons are disabled.
                    LIMPIAR_tODOS(True, True)
                    TabControl1.SelectTab(0)
                    Panel1.Enabled = False
                    BloquearProdts(True)
                    cmbivacompra.Text = ""
                    lblivapventa.Text = ""
                    cmbmoneda.Text = Nothing
                    btncancelpaso1.Enabled = False
                    Button10.Enabled = False
                    sumarexis()
                    button8.Enabled = False
                    tlsalvar.Enabled = False
                    tlcancel.Enabled = False
                    toton = False

                    lblcompran.Text = Nothing
                    txtsearch.Clear()
                    cmbmoving.Text = "MES ACTUAL"
                    CargarCompras(date1.Text, date2.Text, "MES ACTUAL", 2, False)

                    ' edondition is cleared so the next deletion goes through the normal checks
                    ' again.
                    edondition = False
                    Return True
                Else
                    MsgBox("¡Imposible Eliminar la Compra Solicitada!", MsgBoxStyle.Exclamation, "No se puede Eliminar Compra")
                    Return False
                End If

            ElseIf db3.Rows.Count < 1 Then

                ' No Return here, so the function ends with False after the message.
                MsgBox("¡Debe abrir esta compra para poder eliminarla!", MsgBoxStyle.Exclamation, "Compra Aplicada")


            ElseIf lblcompran.Text = Nothing Then

                MsgBox("¡Compra Dañada,No puede eliminarse!", MsgBoxStyle.Exclamation, "Error en registro")
                Return False

            Else
                Dim cualref As Short = 0

                ' Column 19 chooses the argument for Des_aplicarTe: False gives 1, anything else
                ' gives 0.
                If CBool(Dbcompra.Item(19, slrow).Value) = False Then
                    cualref = 1
                End If

                Dim lex As Boolean

                ' lex stays False for values other than 0, so only the records are removed.
                If choper = 0 Then
                    lex = Des_aplicarTe(cualref)
                End If

                ' The records are deleted whatever Des_aplicarTe returned; lex only decides
                ' whether the closing message appears.
                If CrearVarios("delete from lista_compras where buy_codigo='" + SqlTexto(lblcompran.Text) + "' ;") = True Then

                    CrearVarios("delete from lbcompras where lbref ='" + SqlTexto(lblcompran.Text) + "' ;", 1)

                    If My.Computer.FileSystem.FileExists(RGlobaL + Empfolder + "Servicios\" + lblcompran.Text + ".dat") Then
                        My.Computer.FileSystem.DeleteFile(RGlobaL + Empfolder + "Servicios\" + lblcompran.Text + ".dat")
                    End If

                    LIMPIAR_tODOS(True, True)
                    TabControl1.SelectTab(0)
                    Panel1.Enabled = False
                    BloquearProdts(True)
                    cmbivacompra.Text = ""
                    lblivapventa.Text = ""
                    cmbmoneda.Text = Nothing
                    btncancelpaso1.Enabled = False
                    Button10.Enabled = False
                    sumarexis()
                    button8.Enabled = False
                    tlsalvar.Enabled = False
                    tlcancel.Enabled = False
                    toton = False

                    lblcompran.Text = Nothing
                    txtsearch.Clear()
                    cmbmoving.Text = "MES ACTUAL"
                    CargarCompras(date1.Text, date2.Text, "MES ACTUAL", 2, False)
                    If lex = True And choper = 0 Then
                        MsgBox("¡Fueron eliminadas todas las existencias aplicadas por esta compra sobre el inventario!", MsgBoxStyle.Exclamation, "Existencias Eliminadas")
                    End If
                    Return True
                Else
                    MsgBox("¡Imposible Eliminar la Compra Solicitada!", MsgBoxStyle.Exclamation, "No se puede Eliminar Compra")
                    Return False
                End If
            End If

        End If

    End Function


    ''' <summary>
    ''' A dot or comma is swapped for the character returned by Cambiadecimales. Any key other than
    ''' a digit, backspace, Enter, comma or dot is blanked out. Enter moves along the chain g1, g2,
    ''' g3, gex and then txtprobase.
    ''' </summary>
    Private Sub txtdescuentog1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdescuentog1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        If InStr("0123456789" + Chr(8) + Chr(13) + "," + ".", e.KeyChar) = 0 Then e.KeyChar = ""
        If e.KeyChar = Chr(13) Then txtdescuentog2.Focus()
    End Sub

    ''' <summary>
    ''' Same filter as the first box; Enter moves to txtdescuentog3.
    ''' </summary>
    Private Sub txtdescuentog2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        If InStr("0123456789" + Chr(8) + Chr(13) + "," + ".", e.KeyChar) = 0 Then e.KeyChar = ""
        If e.KeyChar = Chr(13) Then txtdescuentog3.Focus()
    End Sub

    ''' <summary>
    ''' Same filter; Enter moves to txtdescuentogex.
    ''' </summary>
    Private Sub txtdescuentog3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        If InStr("0123456789" + Chr(8) + Chr(13) + "," + ".", e.KeyChar) = 0 Then e.KeyChar = ""
        If e.KeyChar = Chr(13) Then txtdescuentogex.Focus()
    End Sub

    ''' <summary>
    ''' Last box in the chain; Enter moves focus to txtprobase.
    ''' </summary>
    Private Sub txtdescuentogex_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        If InStr("0123456789" + Chr(8) + Chr(13) + "," + ".", e.KeyChar) = 0 Then e.KeyChar = ""
        If e.KeyChar = Chr(13) Then txtprobase.Focus()
    End Sub

End Class
