' Turns a looked-up product, its chosen price and its quantity into a line on the current account.
' EmuleTxtCant checks the quantity and price and reserves stock through pro.Set_Comprometer or
' pro.Set_ComBO_Comprometer. When the reservation succeeds it calls add, which works out the net
' unit price and totals, records the line through AddProdenPlaces, appends it to dbcuenta,
' refreshes totals and displays, then runs ContorneaR and clears the lookup controls. ContorneaR
' resolves up to three contornos from ct1, ct2 and ct3 and writes them onto the last grid row, so
' it has to run after the row is appended. add_F5 follows the same path for a free-form "SERV"
' line with zero cost, no stock reservation and no contornos.
Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    Public Sub EmuleTxtCant()
        Dim inte As Integer
        ' An empty lblfind means no product has been looked up, so the sub does nothing at all.
        If lblfind.Text = "" Then
        ElseIf txtsearch.Text = "" Then
            txtsearch.Focus()
        Else
            If txtcant.Text = "" Then txtcant.Text = 1
            ' IsNumeric is checked first, and AndAlso skips the comparison with 0 for non-numeric
            ' text, so "abc" reaches the error message below instead of failing here.
            If IsNumeric(txtcant.Text) AndAlso txtcant.Text = 0 Then txtcant.Text = 1
            If Not IsNumeric(cmbprecio.Text) Then
                MsgBox("¡Precio Invalido!", MsgBoxStyle.Exclamation, "Precio Incorrecto") : Exit Sub
            Else
                If Not IsNumeric(txtcant.Text) Then
                    MsgBox("¡Cantidad Incorrecta!", MsgBoxStyle.Exclamation, "Cantidad Incorrecta") : Exit Sub
                Else
                    If CDbl(txtcant.Text) = 0 And Not hBalBool Then txtcant.Text = 1
                    ' The result is written back to txtcant before any CDbl below reads the
                    ' quantity.
                    txtcant.Text = Reemplazardecimales(txtcant.Text)
                    ' A price equal to the cost is accepted. A price of 9.50 against a cost of 10
                    ' is rejected, and nothing is reserved.
                    If CDbl(Me.cmbprecio.Text) < CDbl(Me.lblfindcosto.Text) Then
                        MsgBox("¡No hay margen de ganancia con este Precio!", MsgBoxStyle.Exclamation, "Precio Incorrecto") : txtsearch.Focus() : Exit Sub
                    End If

                    ' "UNI" quantities are kept whole and all others get three decimals, so 2.4
                    ' UNI becomes "2" and 0.75 of another unit becomes "0.750".
                    If lblfindtipo.Text = "UNI" Then txtcant.Text = Format(CDbl(txtcant.Text), "0") Else txtcant.Text = Format(CDbl(txtcant.Text), "0.000")


                    ' Val gives 0 for empty or non-numeric text, so such products take the regular
                    ' branch at the end.
                    If Val(lblfindDen.Text) = 1 Then
                        'Producto COMBO
                        If SinEx = True Then
                            ' SinEx is passed through as the last argument. Code 1 adds the line,
                            ' 2 reports insufficient stock and 3 reports a data error. Any other
                            ' code returns silently without adding anything.
                            inte = pro.Set_ComBO_Comprometer(txtsearch.Text, CDbl(txtcant.Text), 0, True)
                        Else
                            inte = pro.Set_ComBO_Comprometer(txtsearch.Text, CDbl(txtcant.Text), 0, False)
                        End If
                        If inte = 1 Then
                            add(CDbl(txtcant.Text))
                        ElseIf inte = 2 Then
                            MsgBox("¡No hay existencia suficiente para cubrir esta cantidad!", MsgBoxStyle.Exclamation, "Existencia insuficiente") : Exit Sub
                        ElseIf inte = 3 Then
                            MsgBox("¡Imposible realizar esta operación!", MsgBoxStyle.Exclamation, "Error de Datos")
                        End If
                    ElseIf Val(lblfindDen.Text) = 2 Then
                        'Producto MATERIA PRIMA
                        MsgBox("¡Este producto no se puede Vender por ser Materia Prima!", MsgBoxStyle.Exclamation, "Materia Prima")
                        txtsearch.Focus()
                        Exit Sub
                    Else
                        If SinEx = True Then
                            ' Regular products use the same result codes as combos, and only code
                            ' 1 reaches add.
                            inte = pro.Set_Comprometer(txtsearch.Text, CDbl(txtcant.Text), 0, True)
                        Else
                            inte = pro.Set_Comprometer(txtsearch.Text, CDbl(txtcant.Text), 0, False)
                        End If

                        If inte = 1 Then
                            add(CDbl(txtcant.Text))
                        ElseIf inte = 2 Then
                            MsgBox("¡No hay existencia suficiente para cubrir esta cantidad!", MsgBoxStyle.Exclamation, "Existencia insuficiente") : Exit Sub
                        ElseIf inte = 3 Then
                            MsgBox("¡Imposible realizar esta operación!", MsgBoxStyle.Exclamation, "Error de Datos")
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each slot's Tag selects the action: 0 skips the slot, 1 opens contornosI with Tag "4", and 2
    ''' takes the slot's own Text as the code. The code in lblcontorno is looked up with
    ''' TraerComTorno. When the first field is present, the code is passed to AplicarCont with the
    ''' current quantity and is kept only if that returns True.
    ''' </summary>
    Private Sub ContorneaR()

        ' Val("") is 0, so slots whose Tags were cleared by add count as empty. Nothing is written
        ' or saved when all three are empty.
        If Val(ct1.Tag) = 0 And Val(ct2.Tag) = 0 And Val(ct3.Tag) = 0 Then

        Else
            Dim cont1, cont2, cont3 As String
            cont1 = "" : cont2 = "" : cont3 = ""
            Dim loal As Boolean


            'Pregutamos si en realidad hay que aplicar contornos
            If Not Val(ct1.Tag) = 0 Then
                ' Cleared before every slot so a code resolved for an earlier slot does not carry
                ' into this one.
                lblcontorno.Text = "" 'reinicializamos la variable contorno

                If Val(ct1.Tag) = 1 Then
                    contornosI.Tag = "4"
                    contornosI.ShowDialog()

                ElseIf Val(ct1.Tag) = 2 Then
                    lblcontorno.Text = ct1.Text
                End If

                'Aqui tenemos el código del contorno y debemos generar la descripcion
                Dim cont As String() = New String(5) {}
                ' The allocated array is replaced by Split's result. cont(1) is read below, so a
                ' non-empty first field must be followed by at least one "|" or the indexing
                ' fails.
                cont = Split(TraerComTorno(lblcontorno.Text), "|")
                If Not cont(0) = "" Then
                    ' For code C, looked-up fields A|B and Tag 2, the string passed is "C|A|B|2|",
                    ' and the same string is stored as cont1.
                    loal = AplicarCont(lblcontorno.Text & "|" & cont(0) & "|" & cont(1) & "|" & ct1.Tag & "|", txtcant.Text)

                    If loal = True Then
                        cont1 = lblcontorno.Text & "|" & cont(0) & "|" & cont(1) & "|" & ct1.Tag & "|"
                    End If
                End If
            End If

            'Pregutamos si en realidad hay que aplicar contornos
            If Not Val(ct2.Tag) = 0 Then
                lblcontorno.Text = "" 'reinicializamos la variable contorno

                If Val(ct2.Tag) = 1 Then
                    contornosI.Tag = "4"
                    contornosI.ShowDialog()
                ElseIf Val(ct2.Tag) = 2 Then
                    lblcontorno.Text = ct2.Text
                End If

                'Aqui tenemos el código del contorno y debemos generar la descripcion
                Dim cont As String() = New String(5) {}
                cont = Split(TraerComTorno(lblcontorno.Text), "|")
                If Not cont(0) = "" Then

                    loal = AplicarCont(lblcontorno.Text & "|" & cont(0) & "|" & cont(1) & "|" & ct2.Tag & "|", txtcant.Text)

                    If loal = True Then
                        cont2 = lblcontorno.Text & "|" & cont(0) & "|" & cont(1) & "|" & ct2.Tag & "|"
                    End If
                End If
            End If

            'Pregutamos si en realidad hay que aplicar contornos
            If Not Val(ct3.Tag) = 0 Then
                lblcontorno.Text = "" 'reinicializamos la variable contorno

                If Val(ct3.Tag) = 1 Then
                    contornosI.Tag = "4"
                    contornosI.ShowDialog()
                ElseIf Val(ct3.Tag) = 2 Then
                    lblcontorno.Text = ct3.Text
                End If

                'Aqui tenemos el código del contorno y debemos generar la descripcion
                Dim cont As String() = New String(5) {}
                cont = Split(TraerComTorno(lblcontorno.Text), "|")
                If Not cont(0) = "" Then

                    loal = AplicarCont(lblcontorno.Text & "|" & cont(0) & "|" & cont(1) & "|" & ct3.Tag & "|", txtcant.Text)

                    If loal = True Then
                        cont3 = lblcontorno.Text & "|" & cont(0) & "|" & cont(1) & "|" & ct3.Tag & "|"
                    End If
                End If
            End If

            ' The last row is the one add just appended. Slots that were skipped, not found or
            ' refused by AplicarCont leave an empty string in columns 12 to 14.
            Dim iRow As Integer
            iRow = dbcuenta.RowCount - 1
            dbcuenta.Item(12, iRow).Value = cont1
            dbcuenta.Item(13, iRow).Value = cont2
            dbcuenta.Item(14, iRow).Value = cont3
            ' The account index is lblcuenta minus one, the same zero-based index add passes to
            ' AddProdenPlaces.
            GuardarDatosMesas(Val(lbltable.Text), Val(lblcuenta.Text) - 1)
        End If
    End Sub

    ''' <summary>
    ''' Unknown or empty tax codes give a rate of 0, which builds the divisor "1.0000" and leaves
    ''' the price unchanged.
    ''' </summary>
    Friend Sub add(ByVal cuantos As Double)

        'Agregando los valores de iva
        Dim dimp As Double
        If lblfindiva.Text = "IVA1" Then
            dimp = Iva1
        ElseIf lblfindiva.Text = "IVA2" Then
            dimp = Iva2
        ElseIf lblfindiva.Text = "IVA3" Then
            dimp = Iva3
        ElseIf lblfindiva.Text = "IVA4" Then
            dimp = Iva4
        Else
            dimp = 0
        End If

        Dim nuprecio, totprecio, totcosto As Double
        nuprecio = Math.Round(CDbl(cmbprecio.Text), decRen)
        If yesIva = True Then
            ' Removes the tax already included in the price. The rate is written as two whole
            ' digits plus two decimals and placed after "1.", so 16 becomes 1.16 and 5 becomes
            ' 1.05. A price of 116 at 16 gives 100. Removing the comma or dot gives the same
            ' divisor under either decimal mark. The scheme holds only for rates below 100.
            nuprecio = Math.Round(nuprecio / Val("1." + Replace(Replace(Format(dimp, "00.00"), ",", ""), ".", "")), decRen)
        End If

        ' Totals use the already netted unit price. For a net price of 100, a cost of 40 and a
        ' quantity of 3, this gives 300 and 120.
        totprecio = Math.Round((nuprecio * CDbl(cuantos)), decRen)
        totcosto = Math.Round(CDbl(lblfindcosto.Text) * CDbl(cuantos), decRen)


        Dim LaPosicion As Short

        ' Account kinds map to positions: Mesa is 0, Barra is 1, Delivery is 3 and any other text
        ' is 2.
        If lbltipo.Text = "Mesa" Then
            LaPosicion = 0
        ElseIf lbltipo.Text = "Barra" Then
            LaPosicion = 1
        ElseIf lbltipo.Text = "Delivery" Then
            LaPosicion = 3
        Else
            LaPosicion = 2
        End If

        'Agregamos Codigo de Barras y Serial
        Dim dbcu As New DataGridView
        ' DataGridView is a reference type, so dbcu becomes dbcuenta itself and the new instance
        ' is dropped. Rows added below land in dbcuenta.
        dbcu = dbcuenta
        Dim cuentaid As Integer = Me.lblcuenta.Text - 1


        ' When AddProdenPlaces does not return True, the sub exits before touching the grid,
        ' displays or lookup fields, so the product stays loaded on screen.
        If Not AddProdenPlaces(Val(Me.lbltable.Text), LaPosicion, cuentaid, cuantos, LBLCODIGO.Text, Me.lblfind.Text, My_Formati(nuprecio, decRen, 0), My_Formati(totprecio, decRen, 0), Me.lblfindiva.Text, Me.lblfindtipo.Text, Me.lbldepartamento.Text, Val(Me.lblfindDen.Text), My_Formati(totcosto, decRen, 0), Val(Me.lblfindCmd.Text), CStr(0), "", "", "", YoSoy, "", CDbl(lblmiserv.Text), Me.lblmidesc.Text) = True Then
            Exit Sub
        End If

        ' The values follow the same order as AddProdenPlaces. Columns 12 to 14 are left for
        ' ContorneaR.
        dbcu.Rows.Add(cuantos, LBLCODIGO.Text, lblfind.Text, My_Formati(nuprecio, decRen, 0), My_Formati(totprecio, decRen, 0), Me.lblfindiva.Text, Me.lblfindtipo.Text, Me.lbldepartamento.Text, Me.lblfindDen.Text, My_Formati(totcosto, decRen, 0), Val(lblfindCmd.Text))

        Grid_Autoscrolling(dbcu)
        AutosumaFac()

            DisplayLCD("> " & cuantos & "x" & nuprecio & " C/U", "Total: " & lbltotalVenta.Text)
            If visorisopen <> 0 Then
                ' The visor line pads or cuts the quantity to 8 characters and the description to
                ' 25, and right-aligns the total in 11.
                My.Forms.Publicidad.DisplayII(0, lbltipo.Text & " " & lbltable.Text, "Cuenta: " & lblcuenta.Text, lbltotalVenta.Text, Strings.Left(CStr(cuantos) & Space(8), 8) & "  " & Strings.Left(lblfind.Text & Space(25), 25) & "  " & Strings.Right(Space(11) & CStr(totprecio), 11), Me.lbltotalarticulos.Text)
            End If
            Timer1.Enabled = True

            ' ContorneaR must run here, after the row exists and before the ct controls are
            ' cleared below, because it reads their Tag and Text.
            ContorneaR()


            ' Once lblfind is empty, EmuleTxtCant ignores input until a new product is looked up.
            lblfind.Text = ""
            lbldepartamento.Text = ""
            lblfindiva.Text = ""
            lblfindtipo.Text = ""
            lblfindexiste.Text = ""
            lblfindcosto.Text = ""
            lblfindCmd.Text = ""
            lblfindDen.Text = ""
            cmbprecio.Items.Clear()
            cmbprecio.Text = ""
            LBLCODIGO.Text = ""
            txtsearch.Text = ""
            txtcant.Text = ""

            ct1.Text = ""
            ct1.Tag = ""
            ct2.Text = ""
            ct2.Tag = ""
            ct3.Text = ""
            ct3.Tag = ""
            lblcontorno.Text = ""

            pbimage1.Image = Nothing

            ' The quantity box is re-enabled only when the choose-quantity menu option is checked.
            If EscogerCantidadToolStripMenuItem.CheckState = CheckState.Checked Then txtcant.Enabled = True
            txtsearch.Focus()
            DisplayLCD(lbltipo.Text.ToUpper & " - " & lbltable.Text, Mone.ToString & " " & lbltotalVenta.Text)
            PorIrme = 0
    End Sub

    ''' <summary>
    ''' Adds a line from caller-supplied values with fixed code "SERV", unit "UNI", department
    ''' "Extras" and type 4. ep is passed where add uses lblfindCmd.
    ''' </summary>
    Friend Sub add_F5(ByVal cuantos As Double, ByVal f5describe As String, ByVal f5precio As Double, ByVal f5tasa As String, ByVal ep As Short)

        'Agregando los valores de iva
        Dim dimp As Double
        If f5tasa = "IVA1" Then
            dimp = Iva1
        ElseIf f5tasa = "IVA2" Then
            dimp = Iva2
        ElseIf f5tasa = "IVA3" Then
            dimp = Iva3
        ElseIf f5tasa = "IVA4" Then
            dimp = Iva4
        Else
            dimp = 0
        End If

        Dim nuprecio, totprecio, totcosto As Double
        nuprecio = Math.Round(f5precio, decRen)
        If yesIva = True Then
            ' Tax is removed with the same divisor as in add.
            nuprecio = Math.Round(nuprecio / Val("1." + Replace(Replace(Format(dimp, "00.00"), ",", ""), ".", "")), decRen)
        End If

        ' These values pass through My_Formati and are stored back as Double, while add rounds
        ' with Math.Round. Cost is always zero here.
        totprecio = My_Formati(nuprecio * cuantos, decRen, 0)
        totcosto = My_Formati(0, decRen, 0)

        Dim LaPosicion As Short

        If lbltipo.Text = "Mesa" Then
            LaPosicion = 0
        ElseIf lbltipo.Text = "Barra" Then
            LaPosicion = 1
        ElseIf lbltipo.Text = "Delivery" Then
            LaPosicion = 3
        Else
            LaPosicion = 2
        End If

        'Agregamos Codigo de Barras y Serial
        Dim dbcu As New DataGridView
        dbcu = dbcuenta
        Dim cuentaid As Integer = Me.lblcuenta.Text - 1

        If Not AddProdenPlaces(Val(Me.lbltable.Text), LaPosicion, cuentaid, cuantos, "SERV", f5describe, My_Formati(nuprecio, decRen, 0), My_Formati(totprecio, decRen, 0), f5tasa, "UNI", "Extras", 4, My_Formati(totcosto, decRen, 0), ep, CStr(0), "", "", "", YoSoy, "", CDbl(lblmiserv.Text), Me.lblmidesc.Text) = True Then
            Exit Sub
        End If

            dbcu.Rows.Add(cuantos, "SERV", f5describe, My_Formati(nuprecio, decRen, 0), My_Formati(totprecio, decRen, 0), f5tasa, "UNI", "Extras", 4, My_Formati(totcosto, decRen, 0), ep)

            Grid_Autoscrolling(dbcu)
            AutosumaFac()

            DisplayLCD("> " & cuantos & "x" & nuprecio & " C/U", "Total: " & lbltotalVenta.Text)
            If visorisopen <> 0 Then
                My.Forms.Publicidad.DisplayII(0, lbltipo.Text & " " & lbltable.Text, "Cuenta: " & lblcuenta.Text, lbltotalVenta.Text, Strings.Left(CStr(cuantos) & Space(8), 8) & "  " & Strings.Left(f5describe & Space(25), 25) & "  " & Strings.Right(Space(11) & CStr(totprecio), 11), Me.lbltotalarticulos.Text)
            End If
            Timer1.Enabled = True


            ' No ContorneaR call is made, yet the ct slots are cleared, so pending contornos are
            ' dropped. Unlike add, it leaves cmbprecio's items, LBLCODIGO and pbimage1 as they
            ' were and always enables txtcant.
            lblfind.Text = ""
            lbldepartamento.Text = ""
            lblfindiva.Text = ""
            lblfindtipo.Text = ""
            lblfindexiste.Text = ""
            lblfindcosto.Text = ""
            lblfindCmd.Text = ""
            lblfindDen.Text = ""
            cmbprecio.Text = ""
            txtsearch.Text = ""
            txtcant.Enabled = True
            txtcant.Text = ""

            ct1.Text = ""
            ct1.Tag = ""
            ct2.Text = ""
            ct2.Tag = ""
            ct3.Text = ""
            ct3.Tag = ""
            lblcontorno.Text = ""

            txtsearch.Focus()
            DisplayLCD(lbltipo.Text.ToUpper & " - " & lbltable.Text, Mone.ToString & " " & lbltotalVenta.Text)
            PorIrme = 0
    End Sub

End Class
