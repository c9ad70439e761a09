' Applies a drafted purchase to inventory when button8 is clicked, after a summary box and a
' Yes/No confirmation. APlicarTe does its work first, and only when it reports success does the
' handler mark the purchase header as applied, write a purchase-book row into lbcompras and, for
' VAT withholding agents, save tab-separated withholding lines. Purchases with rba checked are
' booked as invoices with positive amounts; the others are booked as credit notes with every
' amount negated and linked to the affected document in txtna. RadioButton3 selects the combined
' import layout, which reads its totals from a different set of controls. The form is then reset
' and the month's purchase list reloaded.
Partial Public Class compras
    Inherits Form

    ''' <summary>
    ''' Escapes text for the single-quoted literals in the SQL strings built below. Nothing becomes
    ''' an empty literal instead of a null. Every text value from the form passes through here,
    ''' while numbers are embedded after conversion by CDbl.
    ''' </summary>
    Private Shared Function EscaparTexto(valor As String) As String
        If valor Is Nothing Then Return ""
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(valor)
    End Function

    Private Sub button8_Click(sender As Object, e As EventArgs) Handles button8.Click
        ' There is nothing to apply without grid rows or a loaded purchase code, so both guards
        ' exit without a message.
        If db3.Rows.Count = 0 Then Exit Sub
        If lblcompran.Text = Nothing Then Exit Sub
        ' lblformula becomes "Aplicada" as soon as APlicarTe succeeds, so a repeated click stops
        ' here and also disables the button.
        If lblformula.Text = "Aplicada" Then button8.Enabled = False : Exit Sub
        ' Combined import documents show two totals: the national invoice from Label81 and the
        ' import purchases from lblgt1. Other purchases show the single total in label47. This box
        ' only informs; the decision comes with the Yes/No question that follows.
        If RadioButton3.Checked = True Then
            MsgBox("Total Renglones agregados:  " & (db3.Rows.Count) & vbNewLine & "* Documento de Importación Combinado *" & vbNewLine & "Total Factura Nacional: " & Mone.ToString & " " & Label81.Text & vbNewLine & "Total compras de Importación: " & Mone.ToString & " " & lblgt1.Text & vbNewLine & "¡Si aplica esta compra no podrá Modificarla posteriormente!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Resumen de Compra Final")
        Else
            MsgBox("Total Renglones agregados:  " & (db3.Rows.Count) & vbNewLine & "Total Factura: " & Mone.ToString & " " & label47.Text & vbNewLine & "¡Si aplica esta compra no podrá Modificarla posteriormente!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Resumen de Compra Final")
        End If

        Dim preguntita As Short = MsgBox("¿Seguro que desea Aplicar esta compra sobre el Inventario?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Inventarios")
        ' 7 is the value MsgBox returns for No, so only Yes continues.
        If preguntita = 7 Then Exit Sub
        ' APlicarTe runs before any of the writes below. When it returns False, nothing else is
        ' written and only the failure message is shown.
        Dim verifica As Boolean = APlicarTe()
        If verifica = True Then
            lblformula.Text = "Aplicada"
            Dim pagado As Double = 0
            ' A paid amount is recorded only for an invoice (rba) that is not on credit (rbcre).
            ' Credit purchases and credit notes store 0.
            If rba.Checked = True Then
                If rbcre.Checked = False Then
                    pagado = label47.Text
                End If
            End If
            ' Replace(CDbl(x), ",", ".") turns a number into a SQL literal under any culture: with
            ' a comma-decimal culture, 1234.5 converts to "1234,5" and is written as "1234.5". The
            ' header gets status Libre, is marked Aplicada, and stores the subtotal and the paid
            ' amount.
            Module1.CrearVarios("UPDATE lista_compras SET Buy_total =" & (Replace(CDbl(LBLSUBtotal.Text), ",", ".")) & ",Buy_usuario ='" & UserOnline & "',buy_equipo ='" & YoSoy & "',Buy_status='Libre',Buy_conforma='Aplicada',Buy_pagado=" & Replace(pagado, ",", ".") & " where buy_codigo='" & EscaparTexto(lblcompran.Text) & "' ;")
            Dim ingreso As Boolean
            If rba.Checked = True Then
                If RadioButton3.Checked = True Then 'Combinada 
                    ' Combined invoice row: lbtotal takes the national total, and lbtotalImport
                    ' takes the import base plus import VAT. The exempt amount comes from
                    ' lbltotalgravemnes.Tag. Only the first base/VAT pair is filled and the other
                    ' three are zero. lbvaliv1-4 hold the rates Iva1-Iva4, not amounts. lbtipo 0
                    ' with an empty lbnafec marks an ordinary invoice.
                    ingreso = Module1.CrearVarios("INSERT INTO lbcompras(lbref,lbfecha,lbfechaa,lbrif,lbnombre,lbnfac,lbctrl,lbtipo,lbanula,lbnafec,lbtotal,lbtotalImport,lbexento,lbbase1,lbiva1,lbbase2,lbiva2,lbbase3,lbiva3,lbbase4,lbiva4,lbvaliv1,lbvaliv2,lbvaliv3,lbvaliv4,lbbaseimport,lbivaimport,lbreten,lgasto) VALUES('" & EscaparTexto(lblcompran.Text) & "','" & EscaparTexto(txtemite.Text) & "','" & EscaparTexto(txtaplica.Text) & "','" & EscaparTexto(Microsoft.VisualBasic.Strings.Left(txtrifprov.Text.ToUpper, 22)) & "','" & EscaparTexto(Microsoft.VisualBasic.Strings.Left(txtprov.Text.ToUpper, 150)) & "','" & EscaparTexto(txtnumfac.Text) & "','" & EscaparTexto(txtcontrol.Text) & "',0,0,''," & Replace(CDbl(Label81.Text), ",", ".") & "," & Replace(CDbl(lblbaseimporta.Tag) + CDbl(txtivadeimp.Text), ",", ".") & "," & Replace(CDbl(lbltotalgravemnes.Tag), ",", ".") & "," & Replace(CDbl(TextBox4.Text), ",", ".") & "," & Replace(CDbl(TextBox5.Text), ",", ".") & "," & Replace(0.0, ",", ".") & "," & Replace(0.0, ",", ".") & "," & Replace(0.0, ",", ".") & "," & Replace(0.0, ",", ".") & "," & Replace(0, ",", ".") & "," & Replace(0, ",", ".") & "," & Replace(Iva1, ",", ".") & "," & Replace(Iva2, ",", ".") & "," & Replace(Iva3, ",", ".") & "," & Replace(Iva4, ",", ".") & "," & Replace(CDbl(lblbaseimporta.Tag), ",", ".") & "," & Replace(CDbl(txtivadeimp.Text), ",", ".") & ",0,0);")
                    If ingreso = True Then
                    End If
                Else
                    ' Standard invoice row: each of the four rates gets its base (lbl1-lbl4) and
                    ' its VAT amount (lbli1-lbli4), and the exempt amount comes from lblex.
                    ingreso = Module1.CrearVarios("INSERT INTO lbcompras(lbref,lbfecha,lbfechaa,lbrif,lbnombre,lbnfac,lbctrl,lbtipo,lbanula,lbnafec,lbtotal,lbexento,lbbase1,lbiva1,lbbase2,lbiva2,lbbase3,lbiva3,lbbase4,lbiva4,lbvaliv1,lbvaliv2,lbvaliv3,lbvaliv4,lbreten,lgasto) VALUES('" & EscaparTexto(lblcompran.Text) & "','" & EscaparTexto(CStr(txtemite.Value)) & "','" & EscaparTexto(txtaplica.Text) & "','" & EscaparTexto(Microsoft.VisualBasic.Strings.Left(txtrifprov.Text.ToUpper, 22)) & "','" & EscaparTexto(Microsoft.VisualBasic.Strings.Left(txtprov.Text.ToUpper, 150)) & "','" & EscaparTexto(txtnumfac.Text) & "','" & EscaparTexto(txtcontrol.Text) & "',0,0,''," & Replace(CDbl(label47.Text), ",", ".") & "," & Replace(CDbl(lblex.Text), ",", ".") & "," & Replace(CDbl(lbl1.Text), ",", ".") & "," & Replace(CDbl(lbli1.Text), ",", ".") & "," & Replace(CDbl(lbl2.Text), ",", ".") & "," & Replace(CDbl(lbli2.Text), ",", ".") & "," & Replace(CDbl(lbl3.Text), ",", ".") & "," & Replace(CDbl(lbli3.Text), ",", ".") & "," & Replace(CDbl(lbl4.Text), ",", ".") & "," & Replace(CDbl(lbli4.Text), ",", ".") & "," & Replace(Iva1, ",", ".") & "," & Replace(Iva2, ",", ".") & "," & Replace(Iva3, ",", ".") & "," & Replace(Iva4, ",", ".") & ",0,0);")
                    If ingreso = True Then
                    End If
                End If
            Else
                ' sw records whether the credit-note row was inserted, and the lookup of the
                ' original invoice runs only then.
                Dim sw As Boolean = False
                If RadioButton3.Checked = True Then 'Combinada 
                    ' Credit-note rows use lbtipo 1, store txtna as the affected document and
                    ' prefix each amount with a minus sign, so a base of 100.5 is stored as
                    ' -100.5. The rates in lbvaliv1-4 stay positive.
                    ingreso = Module1.CrearVarios("INSERT INTO lbcompras(lbref,lbfecha,lbfechaa,lbrif,lbnombre,lbnfac,lbnnc,lbctrl,lbtipo,lbanula,lbnafec,lbtotal,lbtotalImport,lbexento,lbbase1,lbiva1,lbbase2,lbiva2,lbbase3,lbiva3,lbbase4,lbiva4,lbvaliv1,lbvaliv2,lbvaliv3,lbvaliv4,lbbaseimport,lbivaimport,lbreten,lgasto) VALUES('" & EscaparTexto(lblcompran.Text) & "', '" & EscaparTexto(txtemite.Text) & "','" & EscaparTexto(txtaplica.Text) & "','" & EscaparTexto(Microsoft.VisualBasic.Strings.Left(txtrifprov.Text.ToUpper, 22)) & "','" & EscaparTexto(Microsoft.VisualBasic.Strings.Left(txtprov.Text.ToUpper, 150)) & "','','" & EscaparTexto(txtnumfac.Text) & "','" & EscaparTexto(txtcontrol.Text) & "',1,0,'" & EscaparTexto(txtna.Text) & "',-" & Replace(CDbl(Label81.Text), ",", ".") & ",-" & Replace(CDbl(lblbaseimporta.Tag) + CDbl(txtivadeimp.Text), ",", ".") & ",-" & Replace(CDbl(lbltotalgravemnes.Tag), ",", ".") & ",-" & Replace(CDbl(TextBox4.Text), ",", ".") & ",-" & Replace(CDbl(TextBox5.Text), ",", ".") & ",-" & Replace(0.0, ",", ".") & ",-" & Replace(0.0, ",", ".") & ", -" & Replace(0.0, ",", ".") & ",-" & Replace(0.0, ",", ".") & ",-0,-0," & Replace(Iva1, ",", ".") & "," & Replace(Iva2, ",", ".") & "," & Replace(Iva3, ",", ".") & "," & Replace(Iva4, ",", ".") & ",-" & Replace(CDbl(lblbaseimporta.Tag), ",", ".") & ",-" & Replace(CDbl(txtivadeimp.Text), ",", ".") & ",-0,0);")
                    If ingreso = True Then
                        sw = True
                    End If
                Else
                    ingreso = Module1.CrearVarios("INSERT INTO lbcompras(lbref,lbfecha,lbfechaa,lbrif,lbnombre,lbnfac,lbnnc,lbctrl,lbtipo,lbanula,lbnafec,lbtotal,lbexento,lbbase1,lbiva1,lbbase2,lbiva2,lbbase3,lbiva3,lbbase4,lbiva4,lbvaliv1,lbvaliv2,lbvaliv3,lbvaliv4,lbreten,lgasto) VALUES('" & EscaparTexto(lblcompran.Text) & "','" & EscaparTexto(txtemite.Text) & "','" & EscaparTexto(txtaplica.Text) & "','" & EscaparTexto(Microsoft.VisualBasic.Strings.Left(txtrifprov.Text.ToUpper, 22)) & "','" & EscaparTexto(Microsoft.VisualBasic.Strings.Left(txtprov.Text.ToUpper, 150)) & "','','" & EscaparTexto(txtnumfac.Text) & "','" & EscaparTexto(txtcontrol.Text) & "',1,0,'" & EscaparTexto(txtna.Text) & "',-" & Replace(CDbl(label47.Text), ",", ".") & ",-" & Replace(CDbl(lblex.Text), ",", ".") & ",-" & Replace(CDbl(lbl1.Text), ",", ".") & ",-" & Replace(CDbl(lbli1.Text), ",", ".") & ",-" & Replace(CDbl(lbl2.Text), ",", ".") & ",-" & Replace(CDbl(lbli2.Text), ",", ".") & ",-" & Replace(CDbl(lbl3.Text), ",", ".") & ",-" & Replace(CDbl(lbli3.Text), ",", ".") & ",-" & Replace(CDbl(lbl4.Text), ",", ".") & ",-" & Replace(CDbl(lbli4.Text), ",", ".") & "," & Replace(Iva1, ",", ".") & "," & Replace(Iva2, ",", ".") & "," & Replace(Iva3, ",", ".") & "," & Replace(Iva4, ",", ".") & ",0,0);")
                    If ingreso = True Then
                        sw = True
                    End If
                End If
                If sw = True Then
                    ' Looks up the original purchase invoice from the affected document number,
                    ' the provider id, the total and the invoice number. CInt throws when
                    ' txtidprov does not hold a whole number.
                    Dim verificaII As Short = BuscarFacturaCompraOriginal(txtna.Text, CInt(txtidprov.Text), label47.Text, txtnumfac.Text)
                End If
            End If
            ' Withholding lines are saved only when the company is a VAT withholding agent.
            If IsAgenteIva = True Then
                Dim TipoNC As String
                ' Document types: rba gives "01 Factura", and "05 Forma Importación" when it is
                ' combined as well. Anything booked without rba is "03 Nota de Crédito", combined
                ' or not.
                If rba.Checked = True Then
                    TipoNC = "01 Factura"
                    If RadioButton3.Checked = True Then
                        TipoNC = "05 Forma Importación"
                    End If
                Else
                    TipoNC = "03 Nota de Crédito"
                End If
                If RadioButton3.Checked = True Then
                    ' The buyer RIF loses its hyphens and surrounding spaces, so "J-12345678-9"
                    ' becomes "J123456789". The full RifEmpresa is still written as the
                    ' second-to-last field.
                    Dim RIF_COMPRADOR As String = Trim(Replace(RifEmpresa.ToString, "-", ""))
                    ' Fields are tab-separated: issue date, "C", type, provider RIF, invoice,
                    ' control number, affected document, total, exempt amount, base, rate, VAT,
                    ' company RIF and 0. Format "0.00" gives two decimals in the current culture,
                    ' so unlike the SQL values these amounts may carry a comma, and they are not
                    ' negated for credit notes. A combined document produces a single line from
                    ' the first base/VAT pair.
                    Save_RETENCIÓN_line(RIF_COMPRADOR, txtemite.Text & vbTab & "C" & vbTab & TipoNC & vbTab & txtrifprov.Text & vbTab & txtnumfac.Text & vbTab & txtcontrol.Text & vbTab & txtna.Text & vbTab & Format(CDbl(Label81.Text), "0.00") & vbTab & Format(CDbl(lbltotalgravemnes.Tag), "0.00") & vbTab & Format(CDbl(TextBox4.Text), "0.00") & vbTab & Iva1 & vbTab & Format(CDbl(TextBox5.Text), "0.00") & vbTab & RifEmpresa.ToString & vbTab & 0)
                Else
                    ' Each rate with VAT above zero produces its own line, so a purchase taxed at
                    ' several rates records one line per rate. When every rate has zero VAT, no
                    ' line is saved.
                    If lbli1.Text > 0 Then
                        Dim RIF_COMPRADOR As String = Trim(Replace(RifEmpresa.ToString, "-", ""))
                        Save_RETENCIÓN_line(RIF_COMPRADOR, txtemite.Text & vbTab & "C" & vbTab & TipoNC & vbTab & txtrifprov.Text & vbTab & txtnumfac.Text & vbTab & txtcontrol.Text & vbTab & txtna.Text & vbTab & Format(CDbl(label47.Text), "0.00") & vbTab & Format(CDbl(lblex.Text), "0.00") & vbTab & Format(CDbl(lbl1.Text), "0.00") & vbTab & Iva1 & vbTab & Format(CDbl(lbli1.Text), "0.00") & vbTab & RifEmpresa.ToString & vbTab & 0)
                    End If
                    If lbli2.Text > 0 Then
                        Dim RIF_COMPRADOR As String = Trim(Replace(RifEmpresa.ToString, "-", ""))
                        Save_RETENCIÓN_line(RIF_COMPRADOR, txtemite.Text & vbTab & "C" & vbTab & TipoNC & vbTab & txtrifprov.Text & vbTab & txtnumfac.Text & vbTab & txtcontrol.Text & vbTab & txtna.Text & vbTab & Format(CDbl(label47.Text), "0.00") & vbTab & Format(CDbl(lblex.Text), "0.00") & vbTab & Format(CDbl(lbl2.Text), "0.00") & vbTab & Iva2 & vbTab & Format(CDbl(lbli2.Text), "0.00") & vbTab & RifEmpresa.ToString & vbTab & 0)
                    End If
                    If lbli3.Text > 0 Then
                        Dim RIF_COMPRADOR As String = Trim(Replace(RifEmpresa.ToString, "-", ""))
                        Save_RETENCIÓN_line(RIF_COMPRADOR, txtemite.Text & vbTab & "C" & vbTab & TipoNC & vbTab & txtrifprov.Text & vbTab & txtnumfac.Text & vbTab & txtcontrol.Text & vbTab & txtna.Text & vbTab & Format(CDbl(label47.Text), "0.00") & vbTab & Format(CDbl(lblex.Text), "0.00") & vbTab & Format(CDbl(lbl3.Text), "0.00") & vbTab & Iva3 & vbTab & Format(CDbl(lbli3.Text), "0.00") & vbTab & RifEmpresa.ToString & vbTab & 0)
                    End If
                    If lbli4.Text > 0 Then
                        Dim RIF_COMPRADOR As String = Trim(Replace(RifEmpresa.ToString, "-", ""))
                        Save_RETENCIÓN_line(RIF_COMPRADOR, txtemite.Text & vbTab & "C" & vbTab & TipoNC & vbTab & txtrifprov.Text & vbTab & txtnumfac.Text & vbTab & txtcontrol.Text & vbTab & txtna.Text & vbTab & Format(CDbl(label47.Text), "0.00") & vbTab & Format(CDbl(lblex.Text), "0.00") & vbTab & Format(CDbl(lbl4.Text), "0.00") & vbTab & Iva4 & vbTab & Format(CDbl(lbli4.Text), "0.00") & vbTab & RifEmpresa.ToString & vbTab & 0)
                    End If
                End If
            End If
            ' After success the form is cleared, product entry is locked, and the toolbar is set
            ' back so that only a new purchase can be started.
            MsgBox("¡Compra aplicada satisfactoriamente!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Compras")
            LIMPIAR_tODOS(True, True)
            TabControl1.SelectTab(0)
            Panel1.Enabled = False
            BloquearProdts(True)
            cmbivacompra.Text = ""
            cmbmoneda.Text = Nothing
            btncancelpaso1.Enabled = False
            Button10.Enabled = False
            sumarexis()
            button8.Enabled = False
            tlsalvar.Enabled = False
            tlnueva.Enabled = True
            tlkill.Enabled = False
            tlcancel.Enabled = False
            toton = False
            RadioButton5.Checked = True
            cmbmoving.Text = "MES ACTUAL"
            ' RadioButton5 and "MES ACTUAL" are set just before this call, so the reload lists the
            ' current month's purchases.
            CargarCompras(date1.Text, date2.Text, cmbmoving.Text, 1, False)
            lblcompran.Text = Nothing : LimpiarAbajo()
            lblelcostofull.Text = 0
            txtcosto.Text = ""
            sumarexis() : txtsearch.Clear()
        Else
            ' Reached only when APlicarTe returns False. lblformula is left unchanged, so the
            ' purchase can be applied again.
            MsgBox("¡No se ha podido aplicar esta compra!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Compras")
        End If
    End Sub

End Class
