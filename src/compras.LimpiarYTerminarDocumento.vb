' Part of a purchase-entry form: it resets input fields, validates the purchase header before
' product lines can be entered, and handles closing. LIMPIAR_tODOS clears the product section, the
' header section, or both, depending on its two flags, and fills the header dates from the cash
' date shown on main. The step-one button checks supplier, invoice, control, currency,
' affected-invoice and import data, then the dates, then cleans numeric fields and document
' numbers, recalculates totals and rejects duplicates. Only after all of that does it open the
' second tab and unlock product entry. Closing the form clears the shared toton flag.
Imports iTextSharp.text.pdf
Imports System.Drawing.Printing
Imports iTextSharp.text
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms
Partial Public Class compras
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Close raises the FormClosing handler below, so toton is reset as part of this call.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' a1 resets the product being entered (reference, description, costs, prices, unit and VAT
    ''' settings); a2 resets the purchase header, discounts, freight and import data and empties the
    ''' db3 grid. Both True clears the whole form; both False changes nothing.
    ''' </summary>
    Private Sub LIMPIAR_tODOS(ByVal a1 As Boolean, ByVal a2 As Boolean)
        If a1 = True Then
            lbloldcode.Text = ""
            txtref.Text = ""
            txtdescribe.Text = ""
            txttipo.Text = ""
            txtmide.Text = ""
            lblcostoa.Text = 0
            lblcostofact.Text = 0
            lblivapventa.Text = ""
            txtpr1.Text = 0
            txtpr2.Text = 0
            txteiva1.Text = 0
            lblconquemon.Text = Devlacosita(0)
            lblqtyempaque.Text = 1
            LimpiarAbajo()
            lblexantes.Text = 0
            lblp1.Text = 0
            lblcv1.Text = 0
            lblp2.Text = 0
            lblcv2.Text = 0
            cmbunidas.Text = "UNIDAD"
            lblderiva.Text = "1"
            Label3.Text = ""
            cmbivacompra.Text = "IVA1"
            chktipoprod.CheckState = CheckState.Checked
            ' Runs after every product field above has been reset, so the currency values are
            ' recalculated from the cleared figures.
            CalcularVmonedas()
        End If

        If a2 = True Then
            lblfact1.Text = Nothing
            lblfecha1.Text = Nothing
            lblprov1.Text = Nothing
            txtdesc1.Text = 0
            txtdesc2.Text = 0
            txtdesc3.Text = 0
            txtrec.Text = 0
            txtprov.Text = Nothing
            txtrifprov.Text = Nothing
            txtidprov.Text = Nothing
            txtcontrol.Text = Nothing
            txtnumfac.Text = Nothing
            txtna.Text = Nothing
            ' The three header dates default to the cash date from main, parsed through
            ' eformatTime, rather than the system clock.
            txtemite.Text = CDate(eformatTime(main.lblfecaja.Text))
            txtvence.Text = CDate(eformatTime(main.lblfecaja.Text))
            txtaplica.Text = CDate(eformatTime(main.lblfecaja.Text))
            txtdescuentog1.Text = 0
            txtdescuentog2.Text = 0
            txtdescuentog3.Text = 0
            txtdescuentogex.Text = 0
            Rbcont.Checked = True
            lblformula.Text = "Sin Aplicar"
            ' The grid is emptied before sumarexis so the totals are recomputed from no lines.
            db3.Rows.Clear()
            sumarexis()
            lblfact1.Text = Nothing
            lblfecha1.Text = Nothing
            lblprov1.Text = Nothing
            txtprobase.Text = 0
            txtotr.Text = 0
            txtflt.Text = 0
            txtfl1.Text = 0
            txtfl2.Text = 0
            clearImport()
        End If
    End Sub
    ''' <summary>
    ''' Each check stops at the first failure with a warning and usually moves focus to the field at
    ''' fault; nothing is changed on the form until the date checks pass.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfinpaso1.Click
        If txtprov.Text = Nothing Or txtrifprov.Text = Nothing Then
            MsgBox("¡Debe seleccionar un proveedor!", 48, "Compras")
            Exit Sub
        End If
        ' A credit purchase needs a registered supplier id, not just a name and txtrifprov.
        If rbcre.Checked = True And txtidprov.Text = Nothing Then
            MsgBox("¡Debe seleccionar un proveedor para agregar una compra a credito!", 48, "Compras")
            Exit Sub
        End If
        If txtnumfac.Text = Nothing Then
            MsgBox("¡Debe especificar el numero de factura!", 48, "Compras")
            txtnumfac.Focus()
            Exit Sub
        End If
        If txtcontrol.Text = Nothing Then
            MsgBox("¡Debe especificar el numero de control!", 48, "Compras")
            txtcontrol.Focus()
            Exit Sub
        End If
        If cmbmoneda.Text = Nothing Then
            MsgBox("¡Debe especificar el tipo de Moneda!", 48, "Compras")
            cmbmoneda.Focus()
            Exit Sub
        End If
        ' When rba is not selected, the number of the affected invoice is required.
        If rba.Checked = False And txtna.Text = Nothing Then
            MsgBox("¡Debe especificar el Numero de factura afectada!", 48, "Compras")
            txtna.Focus()
            Exit Sub
        End If
        ' Val returns 0 for empty or non-numeric text, so import mode is blocked until lblf3 holds
        ' a nonzero value.
        If RadioButton3.Checked = True And Val(lblf3.Text) = 0 Then
            MsgBox("¡Debe especificar los datos y valores de la Importación!", 48, "Compras")
            btnimport.Focus()
            Exit Sub
        End If
        ' fhoy is the cash date from main, and every comparison below is made against it rather
        ' than the system clock.
        Dim fhoy As Date = eformatTime(main.lblfecaja.Text)
        Dim fapl As Date = eformatTime(txtaplica.Text)
        Dim femi As Date = eformatTime(txtemite.Text)
        If CDate(eformatTime(txtemite.Text)) > fhoy Then
            MsgBox("¡La fecha seleccionada es mayor a la actual!", 48, "Compras")
            txtemite.Focus()
            Exit Sub
        End If
        If fapl > fhoy Then
            MsgBox("¡La fecha de aplicación es mayor a la actual!", 48, "Compras")
            txtaplica.Focus()
            Exit Sub
        End If
        If fapl > fhoy Then
            MsgBox("¡No puede Registrar una compra con fecha de Aplicación superior a la actual!", 48, "Fecha de Registro: " & txtaplica.Text & " -  Fecha de Hoy: " & main.lblfecaja.Text)
            txtaplica.Focus()
            Exit Sub
        End If
        ' Year and month are compared together. An earlier application month needs the user's
        ' confirmation, and a later one is moved to the first day of that month.
        If (fapl.Year * 12 + fapl.Month) < (femi.Year * 12 + femi.Month) Then
            ' With emission in month 12 of one year and application in month 1 of the next, the
            ' application index is one higher, so the ElseIf branch runs instead of this one.
            MsgBox("¡El Mes (Fecha)de Aplicación de esta compra es menor al mes(Periodo) en curso!", 48, "Fecha de Registro: " & txtaplica.Value & " Fecha de Hoy: " & main.lblfecaja.Text)
            Dim msg1 As Short
            ' Answering No stops here with focus on the application date; Yes keeps the earlier
            ' month and continues.
            msg1 = MsgBox("Fecha de Emisión: " & txtemite.Value & ",Fecha de Aplicación: " & txtaplica.Text & vbCrLf & "¿Desea Permitir este Cambio? ", vbQuestion + vbYesNo, "Fecha de Aplicación distinta a Emisión")
            If msg1 = vbNo Then
                txtaplica.Focus()
                Exit Sub
            End If
        ElseIf (fapl.Year * 12 + fapl.Month) > (femi.Year * 12 + femi.Month) Then
            Dim fr As String
            ' EF_fechas picks the text order of the rebuilt date: for application month 3 it
            ' yields "03/01/year" when True and "01/03/year" otherwise.
            If EF_fechas(txtaplica.Text) Then
                fr = Format(fapl.Month, "00") & "/01/" & fapl.Year
            Else
                fr = "01/" & Format(fapl.Month, "00") & "/" & fapl.Year
            End If
            txtaplica.Text = fr
        End If
        ' The document is rejected only when the cash date falls after the emission date plus 12
        ' months, so the exact anniversary is still accepted.
        Dim fok As Date = DateAdd(DateInterval.Month, 12, femi)
        If fok < fhoy Then
            MsgBox("No puede Registrar un documento con fecha mayor a 12 meses del mes actual", 48, "Documento Vencido por fecha")
            Exit Sub
        End If

        ' Blank or non-numeric amount fields become 0 so the totals and the CDbl conversions below
        ' do not fail.
        If Not IsNumeric(txtdesc1.Text) Then
            txtdesc1.Text = 0
        End If
        If Not IsNumeric(txtdesc2.Text) Then
            txtdesc2.Text = 0
        End If
        If Not IsNumeric(txtdesc3.Text) Then
            txtdesc3.Text = 0
        End If
        If Not IsNumeric(txtrec.Text) Then
            txtrec.Text = 0
        End If
        If Not IsNumeric(txtdescuentog1.Text) Then
            txtdescuentog1.Text = 0
        End If
        If Not IsNumeric(txtprobase.Text) Then
            txtprobase.Text = 0
        End If
        If Not IsNumeric(txtotr.Text) Then
            txtotr.Text = 0
        End If
        If Not IsNumeric(txtflt.Text) Then
            txtflt.Text = 0
        End If
        If Not IsNumeric(txtfl1.Text) Then
            txtfl1.Text = 0
        End If
        If Not IsNumeric(txtfl2.Text) Then
            txtfl2.Text = 0
        End If

        If Not IsNumeric(txtfletei.Text) Then
            txtfletei.Text = 0
        End If

        If Not IsNumeric(txtnaci.Text) Then
            txtnaci.Text = 0
        End If

        If Not IsNumeric(txtajusti.Text) Then
            txtajusti.Text = 0
        End If

        If Not IsNumeric(txtotri.Text) Then
            txtotri.Text = 0
        End If

        If Not IsNumeric(txtindirec.Text) Then
            txtindirec.Text = 0
        End If

        ' Quotes and spaces are removed before the numbers are used in the duplicate lookup and
        ' shown in the summary.
        txtnumfac.Text = Replace(txtnumfac.Text, "'", "")
        txtnumfac.Text = Replace(txtnumfac.Text, " ", "")

        txtna.Text = Replace(txtna.Text, "'", "")
        txtna.Text = Replace(txtna.Text, " ", "")

        txtcontrol.Text = Replace(txtcontrol.Text, "'", "")
        txtcontrol.Text = Replace(txtcontrol.Text, " ", "")

        ' Totals are recalculated here so lbltotalr reflects the current values before the base
        ' check.
        sumarValorLocal()
        sumarImporta()
        ' When lbltotalr is above zero, a zero txtprobase stops the step, because costs are
        ' calculated against that base.
        If CDbl(lbltotalr.Text) > 0 And CDbl(txtprobase.Text) = 0 Then
            MsgBox("¡Falta el Total de la Base imponible de documento para calcular los costos!", 48, "Calculos de Costos directos e indirectos")
            txtprobase.Focus()
            Exit Sub
        End If
        ' Val gives 0 for an empty id, so a cash purchase without a registered supplier is looked
        ' up with id 0.
        If VerificarSiExisteoNoCompra(CInt(Val(txtidprov.Text)), txtnumfac.Text, txtcontrol.Text) Then
            MsgBox("¡Ya existe una compra previa con estos mismos datos!", 48, "Existe una posible dualidad con esta compra")
            Exit Sub
        End If

        ' The summary is informational only and offers no cancel; Label13's text names the
        ' document in each line.
        MsgBox("Proveedor: " & Microsoft.VisualBasic.Left(txtprov.Text.ToUpper, 30) & vbCrLf & Label13.Text & " # " & txtnumfac.Text & vbCrLf & "Control # " & txtcontrol.Text & vbCrLf & "Fecha de " & Label13.Text & ": " & txtemite.Text & vbCrLf & "Fecha de Vencimiento: " & txtvence.Text & vbCrLf & "Fecha de Registro en Libro: " & txtaplica.Text, MsgBoxStyle.Information, "Datos de la " & Label13.Text)
        ' Opens the second tab, unlocks product entry, loads the lists and then focuses the search
        ' box, in that order.
        TabC2.SelectTab(1)
        BloquearProdts(False)
        LlamaListas()
        siloca()
        txtsearch.Focus()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Runs however the form closes, from the menu or the window's close box, so toton is always
    ''' cleared.
    ''' </summary>
    Private Sub compras_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        toton = False
        Me.Dispose()
    End Sub

End Class
