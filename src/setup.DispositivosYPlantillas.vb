' Handles the device, printer and document-numbering parts of the setup form. Its buttons open
' shared dialogs for port selection, print templates, scale PLU setup and support, and most first
' check that the matching device option is enabled. Printers are picked through the shared PRT1
' dialog, and the chosen name is written into a text box. Focusing one of the printer boxes A to E
' fills a label and tag that the test button reads to print a sample order ticket. Adjusting the
' document counters validates every number field, asks for confirmation, checks the entered values
' against the highest numbers already used, and only then calls AjustarCorrelativos.
Partial Public Class setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the form into edit mode: it warns the user, unlocks the controls and swaps the buttons
    ''' so saving is only possible after this has run.
    ''' </summary>
    Private Sub tlmodif_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlmodif.Click
        MsgBox("¡Para evitar fallas en el programa se recomienda no utilizarlo en ningun otro equipo" & vbCrLf & _
               "mientras se realizan los cambios en la configuración!", MsgBoxStyle.Information, "Debe cerrar todas las Instancias")
        DesbloquearAqui()
        tlsave.Enabled = True : tlmodif.Enabled = False

        ' Only when Pfiscal is True, closes the ports of the fiscal printer named in cmfacturaaqui
        ' before the configuration is changed.
        If Pfiscal = True Then
            Dim setfiscal As New fiscales
            setfiscal.Set_CerrarPuertos(cmfacturaaqui.Text)
        End If
    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Seguro(77, "") is expected to set HRespA, so the flag is cleared first; otherwise a True
        ' left over from an earlier call would let the user through.
        HRespA = False
        Seguro(77, "")
        If HRespA = False Then
            Exit Sub
        Else
            ' The form is closed and disposed here, but the handler keeps running and still opens
            ' the support dialog below.
            Me.Close() : Me.Dispose()
            ' Continues only if ltrue is True or the first two characters of Quien_es are "20".
            If ltrue = False And Not Microsoft.VisualBasic.Left(Quien_es, 2) = "20" Then
                Exit Sub
            End If
            ' If soport1 is already set, the support form is loaded and shown. Otherwise
            ' Elvaloncito runs and soport1 is checked again, and a still-false flag leads to
            ' Valida instead of cargar before showing.
            If soport1 Then
                soporteDordaBex.cargar()
                soporteDordaBex.ShowDialog()

            Else
                Elvaloncito()
                If soport1 Then
                    soporteDordaBex.cargar()
                    soporteDordaBex.ShowDialog()
                Else
                    soporteDordaBex.Valida()
                    soporteDordaBex.ShowDialog()
                End If

            End If
        End If
    End Sub
    Private Sub tlexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlexit.Click
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub pboxlogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pboxlogo.Click
        opl1.Title = "Seleccionar Imagen como logotipo ... "
        opl1.Filter = "Imagenes (*.Jpg, Png, Gif, Bmp) |*.jpg; *.png; *.Gif; *.bmp"
        Try
            If opl1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The old image is detached from the picture box before it is disposed, so the
                ' control never paints a disposed image.
                Dim oldLogo As Image = pboxlogo.Image
                pboxlogo.Image = Nothing
                If oldLogo IsNot Nothing Then oldLogo.Dispose()
                ' Copying into a new Bitmap and disposing the loaded image releases the file,
                ' because an image from Image.FromFile keeps its file locked while it lives.
                Using picked As Image = Image.FromFile(opl1.FileName)
                    pboxlogo.Image = New Bitmap(picked)
                End Using
                ' CambiarImagePr writes a 135 x 135 copy to Servicios\logo1.jpg under RGlobaL +
                ' Empfolder. If it returns False, the preview is cleared so the screen does not
                ' show a logo that was not stored.
                If CambiarImagePr(opl1.FileName, 135, 135, RGlobaL + Empfolder + "Servicios\logo1.jpg") = False Then
                    pboxlogo.Image = Nothing
                End If
            End If
        Catch ex As Exception
            ' Any failure in the dialog, the load or the resize is only reported in a message box,
            ' and the form stays open.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtmireten_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmireten.KeyPress
        ' A period or comma is first mapped through Cambiadecimales, which returns a character
        ' code. After that only digits, backspace (8), Enter, comma and period pass, and any other
        ' key becomes ChrW(0), which discards it.
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8), vbCr, ",", "."

            Case Else
                e.KeyChar = ChrW(0)
        End Select
    End Sub

    Private Sub txtmireten_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmireten.LostFocus
        ' Text that is not numeric, including an empty box, is reset to 0 when focus leaves.
        If Not IsNumeric(txtmireten.Text) Then txtmireten.Text = 0
    End Sub

    Private Sub Button19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button19.Click
        ' Prepares the shared plantilla form for quotes: series and payment-media options are
        ' disabled, and chk5, chk6 and chk1 are enabled.
        plantilla.lbltipo.Text = "Presupuestos" : plantilla.Chkserie.Enabled = False : plantilla.txtserie.Text = "" : plantilla.chkmedios.Enabled = False : plantilla.chk5.Enabled = True
        plantilla.chk6.Enabled = True : plantilla.chk1.Enabled = True
        Dim abrefile As New Facturacion
        ' The template settings key is "PR" plus the chosen model, e.g. model "A4" gives "PRA4".
        ' If that cannot be opened, the "PR" defaults are loaded instead.
        If Not abrefile.Abre_conf_Fact("PR" & cmbpresu.Text) Then
            abrefile.CargardefaultVal("PR")
        End If

        plantilla.lblmodel.Text = cmbpresu.Text.ToUpper
        plantilla.ShowDialog()
    End Sub

    Private Sub Button18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button18.Click

        ' The options limit the dialog to printing whole documents, with no help or print-to-file,
        ' and UseEXDialog False selects the older dialog style.
        With PRT1
            .UseEXDialog = False
            .AllowCurrentPage = False
            .AllowSomePages = False
            .ShowHelp = False
            .AllowPrintToFile = False

            ' On OK the printer name is kept in imprePresupuesto and Reset returns PRT1 to its
            ' defaults for the next button that uses it.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                imprePresupuesto.Text = .PrinterSettings.PrinterName
                .Reset()
            Else
                .Dispose()
            End If
        End With
    End Sub

    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim ello As Int16
        ' A fiscal printer is recognised by the first 16 characters of cmfacturaaqui being
        ' "Impresora Fiscal".
        If Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 16) = "Impresora Fiscal" Then
            ello = CInt(MsgBox("¿Desea usar la Impresora Fiscal " & vbCrLf & _
                   cmfacturaaqui.Text & vbCrLf & " para hacer Pre-Facturas?", vbQuestion + vbYesNo, "Impresora para Pre-Factura"))

            ' 6 is the Yes answer: the box then stores the marker text "Usar Impresora Fiscal" and
            ' no printer dialog is shown. A No answer falls through to the normal dialog.
            If ello = 6 Then Txtprefactura.Text = "Usar Impresora Fiscal" : Exit Sub
        End If

        With PRT1
            .UseEXDialog = False
            .AllowCurrentPage = False
            .AllowSomePages = False
            .ShowHelp = False
            .AllowPrintToFile = False

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Txtprefactura.Text = .PrinterSettings.PrinterName
                .Reset()
            Else
                .Dispose()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Each printer box A to E selects its slot for the test button when it gets focus.
    ''' </summary>
    Private Sub txtimpresorA_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtimpresorA.GotFocus
        SetPrinterCMD_Test("Impresora A", txtimpresorA.Text)
    End Sub

    Private Sub txtimpresorB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtimpresorB.GotFocus
        SetPrinterCMD_Test("Impresora B", txtimpresorB.Text)
    End Sub

    Private Sub txtimpresorC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtimpresorC.GotFocus
        SetPrinterCMD_Test("Impresora C", txtimpresorC.Text)
    End Sub

    Private Sub txtimpresorD_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtimpresorD.GotFocus
        SetPrinterCMD_Test("Impresora D", txtimpresorD.Text)
    End Sub

    Private Sub txtimpresorE_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtimpresorE.GotFocus
        SetPrinterCMD_Test("Impresora E", txtimpresorE.Text)
    End Sub
    ''' <summary>
    ''' An empty printer value shows "No Seleccionada" and disables testing. Otherwise the label
    ''' shows the slot name (e.g. "Impresora C") and its Tag holds the printer text.
    ''' </summary>
    Private Sub SetPrinterCMD_Test(ByVal anom As String, ByVal ewherer As String)
        If ewherer.Equals("") Then
            lblmodprinter.Text = "No Seleccionada" : btntest.Enabled = False
        Else
            lblmodprinter.Text = anom : lblmodprinter.Tag = ewherer : btntest.Enabled = True
        End If
    End Sub

    Private Sub TabPage13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage13.Click
        ' Clicking the tab page clears the selection, so the test button only acts on a printer
        ' box focused afterwards.
        lblmodprinter.Text = "No Seleccionada" : btntest.Enabled = False
    End Sub

    Private Sub btntest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btntest.Click
        ' "No Seleccionada" is the value SetPrinterCMD_Test and the tab click use to mean that no
        ' slot is chosen.
        If lblmodprinter.Text = "No Seleccionada" Then Exit Sub

        ' A temporary grid, never shown, is given its columns by eLocal_inicia and then filled
        ' with two sample lines.
        Dim dinas As New DataGridView : eLocal_inicia(dinas) : dinas.Rows.Clear()

        ' The values are consistent with quantity, unit price and line total: 3 × 150.0 = 450.0
        ' here and 1 × 150.0 = 150.0 on the next line.
        dinas.Rows.Add(3, "0100", "Plato especial de prueba", 150.0, 450.0, "IVA1", "UNI", "producto", 0, 100, 1, "", "", "", "", "Sin sal, ni pimienta")
        dinas.Rows.Add(1, "0201", "Postre de la casa", 150.0, 150.0, "IVA1", "UNI", "producto", 0, 100, 1, "", "", "", "", "")
        ' TipModelCMD is emptied and then set to the ticket format chosen in cmbtipoCMD, which the
        ' print call can read.
        TipModelCMD.Length = 0 : TipModelCMD.Append(cmbtipoCMD.Text)
        Dim factura As New Facturacion

        If lblmodprinter.Text <> "" Then
            ' The test is refused while the order-ticket option is unchecked.
            If chkcomanda.CheckState = CheckState.Unchecked Then
                MsgBox("¡No esta marcada la opción de Comandas!", vbExclamation, "Comandas no permitidas")
                Exit Sub
            End If

            ' Starts from printer A, then the label text, using the same slot names
            ' SetPrinterCMD_Test writes, picks the matching box.
            Dim quefuenteR = txtimpresorA.Text

            If lblmodprinter.Text = "Impresora A" Then quefuenteR = txtimpresorA.Text
            If lblmodprinter.Text = "Impresora B" Then quefuenteR = txtimpresorB.Text
            If lblmodprinter.Text = "Impresora C" Then quefuenteR = txtimpresorC.Text
            If lblmodprinter.Text = "Impresora D" Then quefuenteR = txtimpresorD.Text
            If lblmodprinter.Text = "Impresora E" Then quefuenteR = txtimpresorE.Text

            ' Sends the sample grid to PrtComanda with the current date and time from the main
            ' form's labels and fixed sample table, client and waiter values.
            factura.PrtComanda(189, quefuenteR, 1, dinas, main.lblfecaja.Text, main.lblhora.Text, "Mesa", "150", 6, "Cliente final", "Mesonero")
        End If

    End Sub
    ''' <summary>
    ''' Refills the given ComboBox with one entry per country in cmbcountry. Each country's data is
    ''' split on "|", and the country is added only when field 7 is non-empty. With jmone = 0 the
    ''' entry is field 6. Otherwise it is field 7, a space, then field 6: fields "X" and "Y" give "Y
    ''' X".
    ''' </summary>
    Public Sub ListarMonedas(ByVal oblo As Object, ByVal jmone As Integer)
        Dim lCBx As New ComboBox : lCBx = CType(oblo, ComboBox)
        Dim big As New Prod_listados : lCBx.Items.Clear()
        For i As Integer = 0 To Me.cmbcountry.Items.Count - 1
            Dim Adm() = Split(big.Dev_Data_Integrated_Country(Me.cmbcountry.Items(i).ToString), "|") : Dim este As String = "" : If Not Adm(7) = "" Then
                If jmone = 0 Then este = Adm(6) Else : este = Adm(7) & " " & Adm(6)
                lCBx.Items.Add(este)
            End If
        Next
    End Sub

    Private Sub Button8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' The scale PLU dialog opens only when the weight-barcode option is checked.
        If chkpesoint.CheckState = CheckState.Unchecked Then
            MsgBox("¡No esta activada la Opción de Balanzas Código - Peso!", vbExclamation, "Configuración de PLU en Balanzas Código - Peso") : Exit Sub
        End If
        BalStreCon.ShowDialog()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Each port button requires its device checkbox. It tells the shared puertosT dialog which
        ' device it is and the port currently stored, then shows it modally.
        If chkgav.CheckState = CheckState.Unchecked Then : MsgBox("¡Debe activar el dispositivo antes de seleccionar el puerto!", MsgBoxStyle.Information, "Dispositivo desactivado") : Exit Sub : End If
        puertosT.lbldiposi.Text = "Gaveta"
        ' When the invoice printer is fiscal, the port dialog also shows that the fiscal printer
        ' should be used.
        If Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 16) = "Impresora Fiscal" Then puertosT.lblademas.Text = "** Usar Impresora Fiscal **"
        puertosT.lbltoshow.Text = txtpuertogaveta.Text
        puertosT.ShowDialog()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If chkdisplay.CheckState = CheckState.Unchecked Then : MsgBox("¡Debe activar el dispositivo antes de seleccionar el puerto!", MsgBoxStyle.Information, "Dispositivo desactivado") : Exit Sub : End If
        puertosT.lbldiposi.Text = "Display"
        If Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 16) = "Impresora Fiscal" Then puertosT.lblademas.Text = "** Usar Impresora Fiscal **"
        puertosT.lbltoshow.Text = txtpuertodisplay.Text
        puertosT.ShowDialog()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The fiscal printer port can only be chosen when cmfacturaaqui names a fiscal printer,
        ' and otherwise the click does nothing.
        If Not Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 16) = "Impresora Fiscal" Then Exit Sub
        puertosT.lbldiposi.Text = "Impresora Fiscal"
        puertosT.lbltoshow.Text = Txtpuertoprinter.Text
        puertosT.ShowDialog()
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' The scale port follows the same rule and needs the scale option enabled.
        If Chkbalanzaok.CheckState = CheckState.Unchecked Then : MsgBox("¡Debe activar el dispositivo antes de seleccionar el puerto!", MsgBoxStyle.Information, "Dispositivo desactivado") : Exit Sub : End If
        puertosT.lbldiposi.Text = "Balanza digital"
        puertosT.lbltoshow.Text = txtpuertobalanza.Text
        puertosT.ShowDialog()
    End Sub

    Private Sub txtdireccione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdireccione.KeyPress
        ' Enter in the address box moves focus to the phone box.
        If e.KeyChar = Chr(13) Then txttelefonoe.Focus()
    End Sub

    Private Sub butsavec_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles butsavec.LinkClicked
        ' Every counter box must be numeric before anything changes, and the first invalid one
        ' stops the save with a message.
        If Not IsNumeric(txtfacn.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido") : Exit Sub
        End If
        If Not IsNumeric(txtnotafn.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido") : Exit Sub
        End If
        If Not IsNumeric(txtdebfn.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido") : Exit Sub
        End If
        If Not IsNumeric(txtordenfn.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido") : Exit Sub
        End If
        If Not IsNumeric(txtpresIfn.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido") : Exit Sub
        End If
        If Not IsNumeric(txtnumcompras.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido") : Exit Sub
        End If
        If Not IsNumeric(txtrecibointerno.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido") : Exit Sub
        End If
        If Not IsNumeric(txtpresfn.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido") : Exit Sub
        End If
        If Not IsNumeric(txtpresIfn.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido") : Exit Sub
        End If
        If Not IsNumeric(txttrasfn.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido") : Exit Sub
        End If
        If Not IsNumeric(txtajustafn.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido") : Exit Sub
        End If
        If Not IsNumeric(txtordencompra.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido") : Exit Sub
        End If
        If Not IsNumeric(txtcomandas.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido") : Exit Sub
        End If
        If Not IsNumeric(txtboletas.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido") : Exit Sub
        End If
        If Not IsNumeric(txtpedidos.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido") : Exit Sub
        End If
        If Not IsNumeric(txtempty1.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido") : Exit Sub
        End If
        If Not IsNumeric(txtempty2.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido") : Exit Sub
        End If
        If Not IsNumeric(txtempty3.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido") : Exit Sub
        End If

        ' After the warning, a Yes/No prompt follows, and 7 is the No answer, which cancels.
        MsgBox("¡Este cambio puede afectar irreversiblemente la estabilidad del programa!", MsgBoxStyle.Critical, "Ajustar correlativos")
        Dim ello As Int16 = MsgBox("¿Desea ejecutar esta operación?", MsgBoxStyle.Question + vbYesNo, "Cambiar correlativos")
        If ello = 7 Then Exit Sub
        ' STABILITY VERIFY

        Dim StresultC As String = Val(VerificaEstabilidadCorre("pedido"))
        ' Refuses to set the order counter below the highest order number in active documents: if
        ' 120 is found, entering 100 is refused while 120 or more passes.
        If StresultC > 0 And Val(StresultC) > Val(txtpedidos.Text) Then
            MsgBox("Existe un número de Pedido superior registrado en uno o mas documentos activos", MsgBoxStyle.Exclamation, "Numero encontrado " & StresultC)
            Exit Sub
        End If
        StresultC = Val(VerificaEstabilidadCorre("ajuste"))
        ' Adjustments follow the same rule against txtajustafn.
        If StresultC > 0 And Val(StresultC) > Val(txtajustafn.Text) Then
            MsgBox("Existe un número de Ajuste superior registrado en uno o mas documentos activos", MsgBoxStyle.Exclamation, "Numero encontrado " & StresultC)
            Exit Sub
        End If
        Dim strGas As Integer = 0
        ' Purchases and expenses share one control counter, so the larger of the two highest
        ' numbers is used, e.g. purchases 40 and expenses 55 give 55.
        StresultC = Val(VerificaEstabilidadCorre("compras")) : strGas = CInt(Val(VerificaEstabilidadCorre("gastos")))
        Dim encont As Integer = 0
        If strGas > Val(StresultC) Then
            encont = strGas
        Else
            encont = CInt(Val(StresultC))
        End If

        If encont > 0 And encont > Val(txtnumcompras.Text) Then
            MsgBox("Existe un número de Control de Compras superior registrado en uno o mas documentos activos", MsgBoxStyle.Exclamation, "Numero encontrado " & encont)
            Exit Sub
        End If
        ' Only after all checks pass are the counters written, and then dBloquercorre(False) runs,
        ' the same call cancel makes.
        AjustarCorrelativos() : dBloquercorre(False)
    End Sub

    Private Sub btncancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles btncancel.LinkClicked
        ' Cancel calls dBloquercorre(False) and reloads the stored setup with CARGARSETUP, so
        ' unsaved counter edits are discarded.
        dBloquercorre(False) : CARGARSETUP()
    End Sub

    Private Sub cmbmercanht_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbmercanht.SelectedIndexChanged
        ' The payment-terminal setup button is disabled only while "No Determinado" is selected.
        If cmbmercanht.Text = "No Determinado" Then btnsetvpos.Enabled = False Else btnsetvpos.Enabled = True
    End Sub

End Class
