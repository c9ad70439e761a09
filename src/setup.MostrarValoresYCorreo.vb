' Loads the company settings into the setup form, unlocks it for editing, and manages its mail and
' document-number panels. mi_carga copies row 0 of the shared myData table into the controls, or
' resets them to defaults when no row was found. Get_Data_Country splits a pipe-delimited country
' record into labels and rebuilds the taxpayer-type list. DesbloquearAqui enables editing,
' abrirCF_CorreoLocal fills the mail fields from a "¦"-delimited string, and dBloquercorre
' together with the three key handlers governs the number fields. The two CambioTasa functions are
' inverse mappings between codes 1 to 6 and their labels.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing


Partial Public Class setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With okfind True, myData must already hold at least one row with every column read below,
    ''' otherwise Rows(0) or Item throws. Columns read with CInt must contain numeric text, since
    ''' CInt("") throws, while columns read with Val give 0 for empty or non-numeric text.
    ''' </summary>
    Private Sub mi_carga(okfind As Boolean)
        If okfind = True Then
            lblbasever.Text = myData.Rows(0).Item("hdbmysqlversion").ToString
            txtnameenpresa.Text = myData.Rows(0).Item("hempresaf").ToString
            ' A registration value starting with "%" is stored encoded: the marker is removed and
            ' the rest goes to DesEncriptarCadena, so "%abc" is passed as "abc". Any other value
            ' is shown as stored.
            If Strings.Left((myData.Rows(0).Item("hregistro").ToString), 1) = "%" Then
                Dim uc As New Correo
                txtrifempresa.Text = uc.DesEncriptarCadena(myData.Rows(0).Item("hregistro").ToString.Remove(0, 1))
            Else
                txtrifempresa.Text = myData.Rows(0).Item("hregistro").ToString
            End If
            txtdireccione.Text = myData.Rows(0).Item("hdireccion").ToString
            txttelefonoe.Text = myData.Rows(0).Item("htelefono").ToString
            txtotrose.Text = myData.Rows(0).Item("hotros").ToString
            txtmensaje1.Text = myData.Rows(0).Item("hmensaje1").ToString
            txtmensaje2.Text = myData.Rows(0).Item("hmensaje2").ToString
            txtmensaje3.Text = myData.Rows(0).Item("hmensaje3").ToString
            txtinfact.Text = myData.Rows(0).Item("hmensaje4").ToString
            txtotrfiscal.Text = myData.Rows(0).Item("hmensaje5").ToString
            nuservicios.Value = Val(myData.Rows(0).Item("hservicio").ToString)
            numesas.Value = Val(myData.Rows(0).Item("hmesas").ToString)
            nubarras.Value = Val(myData.Rows(0).Item("hbarras").ToString)
            nudelivery.Value = Val(myData.Rows(0).Item("hinv12").ToString)
            ' Val returns a Double that is converted to the CheckState enum, so a stored 0, 1 or 2
            ' gives Unchecked, Checked or Indeterminate.
            chkcmdfactura.CheckState = Val(myData.Rows(0).Item("hinv3").ToString)

            ' Setting NumericUpDown.Value outside its Minimum..Maximum throws, so each stored
            ' layout number is raised to a floor before assignment. For this column count a value
            ' below 1 becomes the default 3, not the floor 1, so a stored 0 shows as 3.
            Dim tmp1 As Integer = Val(myData.Rows(0).Item("hinv19").ToString)
            If tmp1 < 1 Then tmp1 = 3
            nucolmesas.Value = tmp1

            ' A row height below 20 is replaced by 50, so a stored 0 or 19 shows as 50, while 20
            ' and above are kept.
            tmp1 = Val(myData.Rows(0).Item("hinv20").ToString)
            If tmp1 < 20 Then tmp1 = 50
            nualtolineamesas.Value = tmp1

            ' These table settings clamp to their own minimum instead of a separate default: a
            ' stored 0 here becomes 1, and for hse8 a stored 5 becomes 20.
            tmp1 = Val(myData.Rows(0).Item("hse6").ToString)
            If tmp1 < 1 Then tmp1 = 1
            nucoltable.Value = tmp1

            tmp1 = Val(myData.Rows(0).Item("hse7").ToString)
            If tmp1 < 4 Then tmp1 = 4
            nulinetable.Value = tmp1

            tmp1 = Val(myData.Rows(0).Item("hse8").ToString)
            If tmp1 < 20 Then tmp1 = 20
            numaxlinetable.Value = tmp1


            tmp1 = Val(myData.Rows(0).Item("hse9").ToString)
            If tmp1 < 1 Then tmp1 = 1
            nucoltableb.Value = tmp1

            tmp1 = Val(myData.Rows(0).Item("hse10").ToString)
            If tmp1 < 1 Then tmp1 = 1
            nulinetableb.Value = tmp1

            tmp1 = Val(myData.Rows(0).Item("hinv17").ToString)
            If tmp1 < 20 Then tmp1 = 20
            numaxlinetableb.Value = tmp1


            ' A width below 48 is raised to 48. There is no upper clamp, so a value above the
            ' control's Maximum still throws.
            tmp1 = Val(myData.Rows(0).Item("hinv18").ToString)
            If tmp1 < 48 Then tmp1 = 48
            nuanchoespacio.Value = tmp1

            chkpermiteotra.CheckState = Val(myData.Rows(0).Item("hinv22").ToString)
            chkmesasSer.CheckState = CInt(myData.Rows(0).Item("hinv4").ToString)
            chkBarrasServ.CheckState = CInt(myData.Rows(0).Item("hinv5").ToString)
            chkDelivServ.CheckState = CInt(myData.Rows(0).Item("hinv13").ToString)
            chkexigevende.CheckState = CInt(myData.Rows(0).Item("hvende").ToString)

            chkoblibames.CheckState = CInt(myData.Rows(0).Item("hvacio1").ToString)
            chkimprimealfinal.CheckState = CInt(myData.Rows(0).Item("himprire").ToString)
            nudescuento.Text = Reemplazardecimales(myData.Rows(0).Item("hmasdesc").ToString)



            ' The numeric taxpayer id is kept in lblidcontribuye, and the combo shows the label
            ' that ElTipo_Contribuyente returns for that id and MyCodeCountry.
            lblidcontribuye.Text = Val(myData.Rows(0).Item("htipocontribuye").ToString)
            cmbuseriva.Text = ElTipo_Contribuyente(Val(lblidcontribuye.Text), MyCodeCountry)


            txtiva1.Text = Reemplazardecimales(myData.Rows(0).Item("hiva1").ToString)
            txtiva2.Text = Reemplazardecimales(myData.Rows(0).Item("hiva2").ToString)
            txtiva3.Text = Reemplazardecimales(myData.Rows(0).Item("hiva3").ToString)
            txtiva4.Text = Reemplazardecimales(myData.Rows(0).Item("hiva4").ToString)


            cmbmoneda.Text = myData.Rows(0).Item("hfmone1").ToString
            cmbmoneda2.Text = myData.Rows(0).Item("hfmone2").ToString
            cmbmoneda3.Text = myData.Rows(0).Item("hfmone3").ToString
            txtvalormoneda2.Text = Reemplazardecimales(myData.Rows(0).Item("hvmone2").ToString)
            txtvalormoneda3.Text = Reemplazardecimales(myData.Rows(0).Item("hvmone3").ToString)
            Nudecimales.Value = Val(myData.Rows(0).Item("hndecr").ToString)
            Nutotales.Value = Val(myData.Rows(0).Item("hndect").ToString)
            cmbcountry.Text = myData.Rows(0).Item("hcountry").ToString

            txtmireten.Text = Reemplazardecimales(myData.Rows(0).Item("hivareten").ToString)
            chkpreciossiniva.CheckState = CInt(myData.Rows(0).Item("hinv1").ToString)
            chkrefeshow.CheckState = CInt(myData.Rows(0).Item("hinv2").ToString)
            chkservicios.CheckState = Val(myData.Rows(0).Item("hinv6").ToString)
            chkdep.CheckState = CInt(myData.Rows(0).Item("hinv7").ToString)
            chkpermiter.CheckState = CInt(myData.Rows(0).Item("hinv8").ToString)
            chkmenos.CheckState = CInt(myData.Rows(0).Item("hinv9").ToString)
            chkpvp2.CheckState = CInt(myData.Rows(0).Item("hinv10").ToString)
            chkagrup.CheckState = CInt(myData.Rows(0).Item("hinv21").ToString)

            chksucur.CheckState = Val(myData.Rows(0).Item("hinv14").ToString)
            chkenddays.CheckState = Val(myData.Rows(0).Item("hinv15").ToString)
            chkcupones.CheckState = Val(myData.Rows(0).Item("hinv16").ToString)

            chkDelivServ.CheckState = CInt(myData.Rows(0).Item("hinv13").ToString)

            chkenviar.CheckState = CInt(myData.Rows(0).Item("hinter").ToString)
            chkenviainicio.CheckState = CInt(myData.Rows(0).Item("hinter2").ToString)
            chkenviafinal.CheckState = CInt(myData.Rows(0).Item("hinter3").ToString)


            Chkdevolver.CheckState = CInt(myData.Rows(0).Item("hse1").ToString)
            chkdescuentos.CheckState = CInt(myData.Rows(0).Item("hse2").ToString)
            chkbox.CheckState = CInt(myData.Rows(0).Item("hse3").ToString)
            chkexigemoverpto.CheckState = CInt(myData.Rows(0).Item("hse4").ToString)
            chkvpos.CheckState = Val(myData.Rows(0).Item("hse5").ToString)


            rb1copy.CheckState = CInt(myData.Rows(0).Item("hback1").ToString)
            rb2copy.CheckState = CInt(myData.Rows(0).Item("hback2").ToString)
            rb3copy.CheckState = CInt(myData.Rows(0).Item("hback3").ToString)
            rb4copy.CheckState = CInt(myData.Rows(0).Item("hback4").ToString)

            chkprecierre.CheckState = CInt(myData.Rows(0).Item("hinv11").ToString)

            lblmodifi.Text = myData.Rows(0).Item("hmodifica").ToString
            lblnameU.Text = myData.Rows(0).Item("husuer").ToString
        Else
            lblbasever.Text = ""
            txtnameenpresa.Text = ""
            txtrifempresa.Text = ""
            txtdireccione.Text = ""
            txttelefonoe.Text = ""
            txtotrose.Text = ""
            txtmensaje1.Text = ""
            txtmensaje2.Text = ""
            txtmensaje3.Text = ""
            txtinfact.Text = ""
            txtotrfiscal.Text = ""

            nucolmesas.Value = 3
            nualtolineamesas.Value = 50

            nuservicios.Value = 10
            numesas.Value = 20
            nubarras.Value = 20
            nudelivery.Value = 0
            chkcmdfactura.CheckState = CheckState.Unchecked

            nucoltable.Value = 6
            nulinetable.Value = 10
            numaxlinetable.Value = 100

            chkexigevende.CheckState = CheckState.Unchecked
            chkimprimealfinal.CheckState = CheckState.Unchecked
            chkoblibames.CheckState = CheckState.Unchecked
            ' The numeric 0 is converted to the text "0" when assigned to Text, and the tax rates
            ' below are handled the same way.
            nudescuento.Text = 0

            cmbuseriva.Text = "CONTRIBUYENTE ORDINARIO"
            txtiva1.Text = "15"
            txtiva2.Text = 0
            txtiva3.Text = 0
            txtiva4.Text = 0
            cmbmoneda.Text = "Bs."
            Nudecimales.Value = 2
            Nutotales.Value = 2
            cmbcountry.Text = ""

            chkpreciossiniva.CheckState = CheckState.Checked
            chkrefeshow.CheckState = CheckState.Unchecked
            chkmesasSer.CheckState = CheckState.Unchecked
            chkBarrasServ.CheckState = CheckState.Unchecked
            chkDelivServ.CheckState = CheckState.Unchecked
            chkdep.CheckState = CheckState.Unchecked
            chkpermiter.CheckState = CheckState.Unchecked
            chkmenos.CheckState = CheckState.Unchecked
            chkpvp2.CheckState = CheckState.Unchecked
            chkprecierre.CheckState = CheckState.Unchecked
            chkagrup.CheckState = CheckState.Unchecked

            chkcupones.CheckState = CheckState.Unchecked
            chkenviar.CheckState = CheckState.Unchecked
            chkenviainicio.CheckState = CheckState.Unchecked
            chkenviafinal.CheckState = CheckState.Unchecked
            Chkdevolver.CheckState = CheckState.Unchecked
            chkdescuentos.CheckState = CheckState.Unchecked
            chkbox.CheckState = CheckState.Unchecked
            chkexigemoverpto.CheckState = CheckState.Unchecked
            chkvpos.CheckState = CheckState.Unchecked

            rb1copy.CheckState = CheckState.Unchecked
            rb2copy.CheckState = CheckState.Unchecked
            rb3copy.CheckState = CheckState.Unchecked
            rb4copy.CheckState = CheckState.Unchecked

            lblmodifi.Text = ""
            lblnameU.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Maps a stored code to the label shown to the user. Codes 1 to 6 each have a label, and any
    ''' other value, including 0 or negatives, gives "No Cambiar".
    ''' </summary>
    Public Function CambioTasaIfElectronicPay(piasss As Int16) As String
        If piasss = 1 Then
            Return "Cambiar T1 por T2 y T3"
        ElseIf piasss = 2 Then
            Return "Cambiar T1 por T3 y T2"
        ElseIf piasss = 3 Then
            Return "Cambiar T1 por T2"
        ElseIf piasss = 4 Then
            Return "Cambiar T1 por T3"
        ElseIf piasss = 5 Then
            Return "Cambiar T3 por T1 y T2"
        ElseIf piasss = 6 Then
            Return "Cambiar T1 por T4"
        Else
            Return "No Cambiar"
        End If
    End Function

    ''' <summary>
    ''' Inverse of CambioTasaIfElectronicPay, using exact string equality. A label with changed
    ''' spacing or wording, or "No Cambiar", returns 0, so a round trip of 4 gives "Cambiar T1 por
    ''' T3" and then 4 again, while 9 comes back as 0.
    ''' </summary>
    Public Function Ret_CambioTasaIfElectronicPay(piasss As String) As Int16
        If piasss = "Cambiar T1 por T2 y T3" Then
            Return 1
        ElseIf piasss = "Cambiar T1 por T3 y T2" Then
            Return 2
        ElseIf piasss = "Cambiar T1 por T2" Then
            Return 3
        ElseIf piasss = "Cambiar T1 por T3" Then
            Return 4
        ElseIf piasss = "Cambiar T3 por T1 y T2" Then
            Return 5
        ElseIf piasss = "Cambiar T1 por T4" Then
            Return 6
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' The string returned by Dev_Data_Integrated_Country must have at least eight "|"-separated
    ''' fields, because index 7 is read. Field 0 is the country id, 1 to 3 feed the fiscal and tax
    ''' labels, and the symbol label joins field 7, a space and field 6, in that order.
    ''' </summary>
    Public Sub Get_Data_Country(piasss As String)
        Dim Det_Mas As New Prod_listados
        Dim Mi_Dts() As String
        Mi_Dts = Split(Det_Mas.Dev_Data_Integrated_Country(piasss), "|")
        lblelifisc.Text = Mi_Dts(1)
        lbltaxname.Text = Mi_Dts(2)
        lblmonesimbol1.Text = Mi_Dts(7) & " " & Mi_Dts(6)
        lblotrimp.Text = Mi_Dts(3)
        lblidcountry.Text = Val(Mi_Dts(0))

        ' The taxpayer-type list is cleared first so that switching country does not pile up
        ' entries. The ids are looked up with the new lblidcountry rather than MyCodeCountry,
        ' which mi_carga uses.
        cmbuseriva.Items.Clear()

        Dim disc As String
        ' Tries the ids 0 through 6 and adds only those for which ElTipo_Contribuyente returns a
        ' non-empty label, so the list can hold fewer than seven entries.
        For i As Integer = 0 To 6
            disc = ElTipo_Contribuyente(i, Val(lblidcountry.Text))
            If disc <> "" Then cmbuseriva.Items.Add(disc)
        Next

        ' The printer choices in cmfacturaaqui are filled by Dev_printer_integred for the same
        ' country id, so it must run after lblidcountry is set above.
        Det_Mas.Dev_printer_integred(cmfacturaaqui, Val(lblidcountry.Text))
    End Sub

    ''' <summary>
    ''' Turns the read-only setup form into an editable one by clearing ReadOnly on the text fields
    ''' and enabling the groups, checks and numeric controls. It changes no values except the
    ''' merchant combo text below.
    ''' </summary>
    Private Sub DesbloquearAqui()

        txtnameenpresa.ReadOnly = False
        txtrifempresa.ReadOnly = False
        txtdireccione.ReadOnly = False
        txttelefonoe.ReadOnly = False
        txtotrose.ReadOnly = False
        txtmensaje1.ReadOnly = False
        txtmensaje2.ReadOnly = False
        txtmensaje3.ReadOnly = False
        txtinfact.ReadOnly = False
        txtotrfiscal.ReadOnly = False

        nuservicios.Enabled = True
        nudescuento.Enabled = True
        chkexigevende.Enabled = True
        chkimprimealfinal.Enabled = True
        chkoblibames.Enabled = True
        chksucur.Enabled = True
        pboxlogo.Enabled = True
        chkdep.Enabled = True
        chkmesasSer.Enabled = True
        chkBarrasServ.Enabled = True
        chkDelivServ.Enabled = True

        gmesas.Enabled = True
        gtablaleft.Enabled = True
        gtablasup.Enabled = True
        numesas.Enabled = True
        nubarras.Enabled = True
        nudelivery.Enabled = True
        chkcmdfactura.Enabled = True

        G1.Enabled = True
        G2.Enabled = True
        G3.Enabled = True
        G4.Enabled = True
        G5.Enabled = True
        chkstartday.Enabled = True
        chkfacturaraqui.Enabled = True
        chkingresoinvent.Enabled = True
        chkbloqaqui.Enabled = True
        chkcardaccess.Enabled = True
        Chkeste2.Enabled = True
        Chkeste3.Enabled = True
        txtarea.Enabled = True

        chkcardaccess.Enabled = True
        cmbmercanht.Enabled = True

        g11.Enabled = True
        g10.Enabled = True
        GrpBaluno.Enabled = True
        chkexigectrl.Enabled = True
        chkcomanda.Enabled = True
        nucopiafact.Enabled = True

        cmbuseriva.Enabled = True
        txtiva1.Enabled = True
        txtiva2.Enabled = True
        txtiva3.Enabled = True
        txtiva4.Enabled = True
        cmbmoneda.Enabled = True
        cmbmoneda2.Enabled = True
        cmbmoneda3.Enabled = True
        txtvalormoneda2.Enabled = True
        txtvalormoneda3.Enabled = True
        Nudecimales.Enabled = True
        Nutotales.Enabled = True
        cmbcountry.Enabled = True
        txtmireten.Enabled = True


        chkcupones.Enabled = True
        chkpermiteotra.Enabled = True
        chkpreciossiniva.Enabled = True
        chkrefeshow.Enabled = True
        chkotros.Enabled = True
        chkdep.Enabled = True

        chkpermiter.Enabled = True
        chkmenos.Enabled = True
        chkpvp2.Enabled = True
        chkprecierre.Enabled = True
        chkagrup.Enabled = True

        GroupBox1.Enabled = True
        chkenviar.Enabled = True
        chkenviainicio.Enabled = True
        chkenviafinal.Enabled = True

        Chkdevolver.Enabled = True

        chkdescuentos.Enabled = True
        chkbox.Enabled = True
        chkservicios.Enabled = True
        chkenddays.Enabled = True
        chkexigemoverpto.Enabled = True
        chknomasclave.Enabled = True


        rb1copy.Enabled = True
        rb2copy.Enabled = True
        rb3copy.Enabled = True
        rb4copy.Enabled = True

        lblmodifi.Enabled = True
        lblnameU.Enabled = True

        chksucur.Enabled = True
        chkvpos.Enabled = True

        ' When the payment terminal option is off, the merchant is forced to the placeholder "No
        ' Determinado", and the next test then disables btnsetvpos. The button is enabled only
        ' when chkvpos is not Unchecked and a real merchant is selected, so if chkvpos is checked
        ' but the placeholder is still chosen, the button stays disabled.
        If chkvpos.CheckState = CheckState.Unchecked Then cmbmercanht.Text = "No Determinado"
        If cmbmercanht.Text = "No Determinado" Then
            btnsetvpos.Enabled = False
        Else
            btnsetvpos.Enabled = True
        End If

        chp1.Enabled = True
        chp2.Enabled = True
        chp3.Enabled = True
        chkretiroefectivo.Enabled = True
        chp5.Enabled = True
        chp6.Enabled = True
        chp7.Enabled = True
        chp8.Enabled = True
        chp9.Enabled = True
        chp10.Enabled = True
        chp11.Enabled = True
        chp12.Enabled = True


        chpc1.Enabled = True
        chpc2.Enabled = True
        chpc3.Enabled = True
        chpc4.Enabled = True
        chpc5.Enabled = True
        chpc6.Enabled = True
        chpc7.Enabled = True
        chpc8.Enabled = True
        chpc9.Enabled = True
        chpc10.Enabled = True
        chpc11.Enabled = True
        chpc12.Enabled = True

    End Sub

    ''' <summary>
    ''' Fills the mail panel from the configuration string returned by Open_Correo, or falls back to
    ''' fixed defaults when there is none.
    ''' </summary>
    Private Sub abrirCF_CorreoLocal()
        Dim Mi_Conf As New Correo
        Dim var_a As String = Mi_Conf.Open_Correo

        Try
            ' In Visual Basic a String compared with Nothing is also equal when it is empty, so
            ' both a missing and an empty configuration take the default branch.
            If var_a = Nothing Then
                txtfrom.Text = "sistema@correo.example"
                txtstmp.Text = "mail.cantv.net"
                txtmailport.Text = 25
                txthostuser.Text = ""
                txthostpassword.Text = ""
                txtrecip.Text = ""
                chkssl.CheckState = CheckState.Unchecked
            Else
                ' Split returns a new array that replaces the one declared here. Field 0 is never
                ' read. If the string has fewer than seven "¦"-separated fields, the index fails,
                ' the empty Catch swallows the error, and the fields assigned before that point
                ' keep their new values.
                Dim reader(6) As String
                reader = Split(var_a, "¦")
                txtfrom.Text = reader(3)
                txtstmp.Text = reader(1)
                txtmailport.Text = reader(2)
                txthostuser.Text = reader(3)
                txthostpassword.Text = reader(4)
                txtrecip.Text = reader(5)
                ' Val of the last field gives 0 or 1, which becomes Unchecked or Checked for the
                ' SSL check.
                chkssl.CheckState = Val(reader(6))
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Switches all the document-number fields and the save and cancel buttons together, so the
    ''' numbers can only be edited while they can also be saved or discarded.
    ''' </summary>
    Public Sub dBloquercorre(truep As Boolean)
        txtfacn.Enabled = truep
        txtnotafn.Enabled = truep
        txtdebfn.Enabled = truep
        txtordenfn.Enabled = truep
        txtpresIfn.Enabled = truep
        txtnotafn.Enabled = truep
        txtrecibointerno.Enabled = truep
        txtpresfn.Enabled = truep
        txtpresIfn.Enabled = truep
        txttrasfn.Enabled = truep
        txtajustafn.Enabled = truep
        txtordencompra.Enabled = truep
        txtcomandas.Enabled = truep
        txtpedidos.Enabled = truep
        txtboletas.Enabled = truep
        txtnumcompras.Enabled = truep
        txttiquetepos.Enabled = truep
        TextBox2.Enabled = truep
        TextBox3.Enabled = truep
        txtempty1.Enabled = truep
        txtempty2.Enabled = truep
        txtempty3.Enabled = truep
        ' Focus only succeeds on an enabled control, so when truep is False this call has no
        ' effect and the caller's focus remains.
        txtfacn.Focus()
        butsavec.Enabled = truep
        btncancel.Enabled = truep
    End Sub

    ''' <summary>
    ''' Only digits, Backspace and Enter reach the box. Every other key is replaced with NullChar,
    ''' which the TextBox ignores. Enter is ChrW(13), the same code as Keys.Enter, so it is accepted
    ''' here and then moves focus to txtempty3.
    ''' </summary>
    Private Sub txtempty1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtempty1.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back
            Case ControlChars.Cr
            Case Else
                e.KeyChar = ControlChars.NullChar
        End Select
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtempty3.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same digit filter as txtempty1. Enter moves focus on to txtcomandas.
    ''' </summary>
    Private Sub txtempty2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtempty2.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back
            Case ControlChars.Cr
            Case Else
                e.KeyChar = ControlChars.NullChar
        End Select
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtcomandas.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same digit filter. Enter moves focus to butsavec, ending the Enter chain at the save button,
    ''' which is enabled only while dBloquercorre(True) is in effect.
    ''' </summary>
    Private Sub txtempty3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtempty3.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back
            Case ControlChars.Cr
            Case Else
                e.KeyChar = ControlChars.NullChar
        End Select
        If e.KeyChar = ChrW(Keys.Enter) Then
            butsavec.Focus()
        End If
    End Sub

End Class
