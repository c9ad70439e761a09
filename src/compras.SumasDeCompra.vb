' Recomputes the purchase form's totals from grid rows and text boxes and writes them into labels,
' rounding with decTot and taxing with the Iva1 to Iva4 rates. SumarHistoricos totals a history
' grid, sumarexis adds stock quantities and sumarcompra totals invoice lines by tax group after
' discounts and surcharges. sumarImporta builds an import cost breakdown and then calls
' sumarValorLocal. The methods share state only through form controls and form-level values. Each
' one first overwrites any blank or non-numeric input box with 0 (or 1), so calling it also
' changes what the user sees.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports TfhkaNet
Imports System.Data.OleDb


Partial Public Class compras
    Inherits System.Windows.Forms.Form

    ' ROUTINE TO SUM FROM THE HISTORICAL
    Private Sub SumarHistoricos()
        ' Column 16 holds the amount and column 19 decides its sign: rows whose column 19 is "0"
        ' are subtracted. For example, rows of 100 (flag "1") and 30 (flag "0") give 70. Rows with
        ' a non-numeric amount are skipped.
        Dim total As Double
        For i As Int16 = 0 To Dbcompra.Rows.Count - 1
            If IsNumeric(Dbcompra.Item(16, i).Value) Then
                If Dbcompra.Item(19, i).Value = "0" Then
                    total = total - Dbcompra.Item(16, i).Value
                Else
                    total = total + Dbcompra.Item(16, i).Value

                End If

            End If
        Next
        lbtotalg.Text = Format(total, "#,##0.00")
        ' RowCount counts every grid row, including rows skipped above for having no numeric
        ' amount.
        lblitemsall.Text = Dbcompra.RowCount

    End Sub

    ' SUBROUTINE TO SUM
    Public Sub sumarImporta()
        Dim vcif, vcif10 As Double
        Dim tempc As Double

        ' Unless RadioButton3 is checked, nothing is recalculated, and sumarValorLocal is not
        ' reached either.
        If RadioButton3.Checked = False Then Exit Sub
        If IsNumeric(txtfobi.Text) = False Then txtfobi.Text = 0
        If IsNumeric(txtfletei.Text) = False Then txtfletei.Text = 0
        If IsNumeric(txtseguroi.Text) = False Then txtseguroi.Text = 0
        If IsNumeric(txtajusti.Text) = False Then txtajusti.Text = 0
        If IsNumeric(txtotri.Text) = False Then txtotri.Text = 0

        If CheckBox4.CheckState = CheckState.Checked Then

            ' The CIF value is the sum of the FOB, freight, insurance, adjustment and other boxes.
            vcif = Math.Round(CDbl(txtfobi.Text) + CDbl(txtfletei.Text) + CDbl(txtseguroi.Text) + CDbl(txtajusti.Text) + CDbl(txtotri.Text), decTot)


            ' For the base currency the CIF value is copied as is. For the other two currencies it
            ' is multiplied by vmone1 or vmone2, so a CIF of 1000 with a rate of 36.5 gives 36500.
            ' If no currency matches, txtvcifi keeps its previous value.
            If cmbmoneda.Text = Mone.ToString Then
                txtvcifi.Text = Math.Round(vcif, decTot)
                vcif10 = Math.Round(CDbl(txtfobi.Text), decTot)

            ElseIf cmbmoneda.Text = Mone1.ToString Then
                tempc = 1 * vmone1
                txtvcifi.Text = Math.Round(vcif * tempc, decTot)
                vcif10 = Math.Round(txtfobi.Text * tempc, decTot)
            ElseIf cmbmoneda.Text = Mone2.ToString Then
                tempc = 1 * vmone2
                txtvcifi.Text = Math.Round(vcif * tempc, decTot)
                vcif10 = Math.Round(txtfobi.Text * tempc, decTot)
            End If


        Else
            ' With CheckBox4 unchecked, txtvcifi is not touched, so the later sums use whatever it
            ' already holds.
            vcif10 = 0
        End If


        If IsNumeric(txtderi.Text) = False Then txtderi.Text = 0
        If IsNumeric(txtnaci.Text) = False Then txtnaci.Text = 0
        If IsNumeric(txtajus2i.Text) = False Then txtajus2i.Text = 0
        If IsNumeric(txtivadeimp.Text) = False Then txtivadeimp.Text = 0

        ' The tax base (CIF plus the txtderi, txtnaci and txtajus2i boxes) is kept as a number in
        ' the Tag, so later arithmetic does not have to parse the caption text built below.
        lblbaseimporta.Tag = Math.Round(CDbl(txtvcifi.Text) + CDbl(txtderi.Text) + CDbl(txtnaci.Text) + CDbl(txtajus2i.Text), decTot)
        ' The Iva1 rate is formatted as text and converted back by the multiplication. A base of
        ' 1000 at a rate of 16 gives 160. This must run before the next total, which includes the
        ' result.
        txtivadeimp.Text = Math.Round(lblbaseimporta.Tag * Format(Iva1, "00.00") / 100, decTot)
        lblbaseimporta.Text = "Total Base Imponible " & Mone.ToString & " " & lblbaseimporta.Tag

        ' The levy total adds the duties, the adjustment and the import tax just computed, but not
        ' the CIF value.
        lbltotalgravemnes.Tag = Math.Round(CDbl(txtderi.Text) + CDbl(txtnaci.Text) + CDbl(txtajus2i.Text) + CDbl(txtivadeimp.Text), decTot)
        lbltotalgravemnes.Text = "Total Gravamenes " & Mone.ToString & " " & lbltotalgravemnes.Tag


        'SUMAR NOR


        If IsNumeric(TextBox4.Text) = False Then TextBox4.Text = 0
        ' TextBox5 is the Iva1 tax on TextBox4, and lblutotal is the two together. For example,
        ' 100 gives 16 and 116.
        TextBox5.Text = Math.Round(TextBox4.Text * Format(Iva1, "00.00") / 100, decTot)
        lblutotal.Text = Math.Round(CDbl(TextBox4.Text) + CDbl(TextBox5.Text), decTot)

        'SUMAR OTRAS
        If IsNumeric(txtotr1.Text) = False Then txtotr1.Text = 0
        If IsNumeric(txtotr2.Text) = False Then txtotr2.Text = 0
        lblanother.Text = Math.Round(CDbl(txtotr1.Text) + CDbl(txtotr2.Text), decTot)

        'TOTAL
        lblgt1.Text = Format(CDbl(lblbaseimporta.Tag) + CDbl(txtivadeimp.Text), "0.00")
        ' Label81 adds the local subtotal to the levies. Label118 instead adds the taxed import
        ' base, the local subtotal and the other costs.
        Label81.Text = Format(CDbl(lblutotal.Text) + CDbl(lbltotalgravemnes.Tag), "0.00")
        Label120.Text = Format(CDbl(lblanother.Text), "0.00")

        Label118.Text = Format(CDbl(lblgt1.Text) + CDbl(lblutotal.Text) + CDbl(lblanother.Text), "0.00")

        'CamDif
        txtprobase.Text = Format(CDbl(txtvcifi.Text), "0.00")
        lblt1.Text = Format(0, "0.00")
        lblf2.Text = Format(CDbl(Label120.Text), "0.00")
        ' The net cost removes both tax amounts from Label81 plus other costs. With lblutotal 116,
        ' levies 260, others 50, import tax 160 and local tax 16, the result is 376 + 50 − 176 =
        ' 250.
        lblf3.Text = Format(CDbl(Label81.Text) + CDbl(Label120.Text) - (CDbl(txtivadeimp.Text) + CDbl(TextBox5.Text)), "0.00")

        ' Runs only after every label above has been refreshed.
        sumarValorLocal()
    End Sub

    Private Sub sumarexis()

        If IsNumeric(txtexistencia.Text) = False Then txtexistencia.Text = 0
        If IsNumeric(txtdeposito1.Text) = False Then txtdeposito1.Text = 0
        If IsNumeric(txtdeposito2.Text) = False Then txtdeposito2.Text = 0
        If IsNumeric(txtdeposito3.Text) = False Then txtdeposito3.Text = 0
        ' A blank factor defaults to 1, so the inventory figure then equals the plain stock total.
        If IsNumeric(lblderiva.Text) = False Then lblderiva.Text = 1

        lbltotexis.Text = CDbl(txtexistencia.Text) + CDbl(txtdeposito1.Text) + CDbl(txtdeposito2.Text) + CDbl(txtdeposito3.Text)
        ' The total stock is multiplied by the lblderiva factor. For example, 10 + 5 + 0 + 2 = 17
        ' units with a factor of 12 gives 204.
        lblalinvent.Text = lbltotexis.Text * lblderiva.Text


    End Sub

    Public Sub sumarcompra()
        ' The variables i1 to i4 accumulate net amounts for the IVA1 to IVA4 groups, and iex
        ' collects every other group tag, blank included.
        Dim i1, i2, i3, i4, iex, totsumar, totof As Double

        If IsNumeric(txtotr.Text) = False Then txtotr.Text = 0
        If IsNumeric(txtflt.Text) = False Then txtflt.Text = 0

        For i As Int16 = 0 To db3.Rows.Count - 1


            ' Column 4 is the group tag, column 6 the line amount and column 3 a per-line
            ' percentage discount. An amount of 200 with 10 in column 3 adds 180.
            If db3.Item(4, i).Value = "IVA1" Then
                If IsNumeric(db3.Item(6, i).Value) Then
                    i1 = i1 + (db3.Item(6, i).Value - (db3.Item(6, i).Value * db3.Item(3, i).Value / 100))
                End If

            ElseIf db3.Item(4, i).Value = "IVA2" Then
                If IsNumeric(db3.Item(6, i).Value) Then
                    i2 = i2 + (db3.Item(6, i).Value - (db3.Item(6, i).Value * db3.Item(3, i).Value / 100))
                End If

            ElseIf db3.Item(4, i).Value = "IVA3" Then
                If IsNumeric(db3.Item(6, i).Value) Then
                    i3 = i3 + (db3.Item(6, i).Value - (db3.Item(6, i).Value * db3.Item(3, i).Value / 100))
                End If

            ElseIf db3.Item(4, i).Value = "IVA4" Then
                If IsNumeric(db3.Item(6, i).Value) Then
                    i4 = i4 + (db3.Item(6, i).Value - (db3.Item(6, i).Value * db3.Item(3, i).Value / 100))
                End If

            Else
                If IsNumeric(db3.Item(6, i).Value) Then
                    iex = iex + (db3.Item(6, i).Value - (db3.Item(6, i).Value * db3.Item(3, i).Value / 100))
                End If

            End If
            If IsNumeric(db3.Item(0, i).Value) Then
                totof = totof + db3.Item(0, i).Value

            End If
            ' totsumar here is the gross sum of column 6, before any per-line discount.
            If IsNumeric(db3.Item(6, i).Value) Then
                totsumar = totsumar + db3.Item(6, i).Value


            End If
        Next


        ' The three discounts are applied in sequence to the already reduced amount, and the
        ' surcharge to the result. So 180 with 10% and 5% becomes 162, then 153.9, and a 2%
        ' surcharge makes it 156.978. That is a combined discount of 14.5%, not 15%.
        If IsNumeric(txtdesc1.Text) = False Then txtdesc1.Text = 0
        If IsNumeric(txtdesc2.Text) = False Then txtdesc2.Text = 0
        If IsNumeric(txtdesc3.Text) = False Then txtdesc3.Text = 0
        If IsNumeric(txtrec.Text) = False Then txtrec.Text = 0

        'descuento restar
        i1 = i1 - (i1 * txtdesc1.Text / 100)
        i1 = i1 - (i1 * txtdesc2.Text / 100)
        i1 = i1 - (i1 * txtdesc3.Text / 100)
        '////////////////////////////////////////////////////
        'recargo sumar
        i1 = i1 + (i1 * txtrec.Text / 100)
        '////////////////////////////////////////////////////

        'descuento restar
        i2 = i2 - (i2 * txtdesc1.Text / 100)
        i2 = i2 - (i2 * txtdesc2.Text / 100)
        i2 = i2 - (i2 * txtdesc3.Text / 100)
        '////////////////////////////////////////////////////
        'recargo sumar
        i2 = i2 + (i2 * txtrec.Text / 100)
        '////////////////////////////////////////////////////
        'descuento restar
        i3 = i3 - (i3 * txtdesc1.Text / 100)
        i3 = i3 - (i3 * txtdesc2.Text / 100)
        i3 = i3 - (i3 * txtdesc3.Text / 100)
        '////////////////////////////////////////////////////
        'recargo sumar
        i3 = i3 + (i3 * txtrec.Text / 100)
        '////////////////////////////////////////////////////
        'descuento restar
        i4 = i4 - (i4 * txtdesc1.Text / 100)
        i4 = i4 - (i4 * txtdesc2.Text / 100)
        i4 = i4 - (i4 * txtdesc3.Text / 100)
        '////////////////////////////////////////////////////
        'recargo sumar
        i4 = i4 + (i4 * txtrec.Text / 100)
        '/////////////////////////////////////////////////////
        'descuento restar
        iex = iex - (iex * txtdesc1.Text / 100)
        iex = iex - (iex * txtdesc2.Text / 100)
        iex = iex - (iex * txtdesc3.Text / 100)
        '////////////////////////////////////////////////////
        'recargo sumar
        iex = iex + (iex * txtrec.Text / 100)

        If IsNumeric(txtdescuentog1.Text) = False Then txtdescuentog1.Text = 0
        If IsNumeric(txtdescuentog2.Text) = False Then txtdescuentog2.Text = 0
        If IsNumeric(txtdescuentog3.Text) = False Then txtdescuentog3.Text = 0
        If IsNumeric(txtdescuentog4.Text) = False Then txtdescuentog4.Text = 0
        If IsNumeric(txtdescuentogex.Text) = False Then txtdescuentogex.Text = 0

        ' Fixed-amount discounts per group are subtracted only after the percentage steps, so they
        ' are not scaled by them.
        i1 = i1 - txtdescuentog1.Text
        i2 = i2 - txtdescuentog2.Text
        i3 = i3 - txtdescuentog3.Text
        i4 = i4 - txtdescuentog4.Text
        iex = iex - txtdescuentogex.Text


        lbls1.Text = Math.Round(totsumar, decTot)

        lbl1.Text = Math.Round(i1, decTot)
        lbl2.Text = Math.Round(i2, decTot)
        lbl3.Text = Math.Round(i3, decTot)
        lbl4.Text = Math.Round(i4, decTot)
        lblex.Text = Math.Round(iex, decTot)
        '--------------------
        lbli1.Text = Math.Round(i1 * Format(Iva1, "00.00") / 100, decTot)
        lbli2.Text = Math.Round(i2 * Format(Iva2, "00.00") / 100, decTot)
        lbli3.Text = Math.Round(i3 * Format(Iva3, "00.00") / 100, decTot)
        lbli4.Text = Math.Round(i4 * Format(Iva4, "00.00") / 100, decTot)
        '--------------------
        lbltfletes.Text = Math.Round(CDbl(txtotr.Text) + CDbl(txtflt.Text), decTot)
        ' The subtotal adds the net groups, their rounded tax label texts (converted back to
        ' numbers) and the freight-plus-other total.
        LBLSUBtotal.Text = Math.Round(i1 + i2 + i3 + i4 + iex + lbli1.Text + lbli2.Text + lbli3.Text + lbli4.Text + lbltfletes.Text, decTot)

        totsumar = i1 + i2 + i3 + i4 + iex
        totof = CDbl(lbli1.Text) + CDbl(lbli2.Text) + CDbl(lbli3.Text) + CDbl(lbli4.Text)

        ' lbld1 shows only the fixed-amount discounts, not the percentage ones.
        lbld1.Text = Math.Round(CDbl(txtdescuentog1.Text) + CDbl(txtdescuentog2.Text) + CDbl(txtdescuentog3.Text) + CDbl(txtdescuentog4.Text) + CDbl(txtdescuentogex.Text), decTot)

        label47.Text = LBLSUBtotal.Text

    End Sub

    '***************************************************************
    '*** Validar solo numeros en la variable 1                    **
    '***************************************************************
    Private Sub txtvar1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtotri.KeyPress
        ' A period or comma is passed to Cambiadecimales, and the character code it returns
        ' replaces the typed key.
        If (e.KeyChar = "." Or e.KeyChar = ",") Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            ' Only digits, backspace, Enter, comma and period are let through, and any other key
            ' is blanked out.
            Case "0" To "9", vbBack, vbCr, ",", "."

            Case Else
                e.KeyChar = ""
        End Select
        ' Enter moves focus on to the next import box, txtderi.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            txtderi.Focus()
        End If
    End Sub

    '***************************************************************
    '*** Validar solo numeros en la variable 2                   **
    '***************************************************************
    Private Sub txtotr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtotr.KeyPress
        ' Same filtering as the txtotri handler above, and here Enter jumps to txtfl1.
        If (e.KeyChar = "." Or e.KeyChar = ",") Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            txtfl1.Focus()
        End If

    End Sub

End Class
