' Loads, saves and prepares the per-station settings of the setup form. CONF_LOCAL_CLOSE writes
' one line per setting to a station-named "_con.ini" file under the data folder, each line
' prefixed with one marker character. LOCAL_CONF reads that file back by line position and drops
' the marker, so the write order and the read indexes must stay in step. Two twelve-character
' strings of checkbox states record which payment methods the station offers in two groups, and
' LLenarLosMedios spreads them back over the two rows of checkboxes. CARGARSETUP fills the combo
' boxes' choice lists, but only after it confirms that the FIJOS table has rows.
Imports System.Data
Imports System.Data.Odbc
Imports RestauranSoft
Imports MySql.Data.MySqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Drawing.Printing
Partial Public Class setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the station file into TEMPo and gives slot n to the control whose value
    ''' CONF_LOCAL_CLOSE wrote as its nth line. Any exception, such as non-numeric text going into a
    ''' CheckState or a Value, jumps to the Catch, which closes the file. Controls after the failing
    ''' slot then keep what they had.
    ''' </summary>
    Public Sub LOCAL_CONF()
        Dim I As Integer
        Dim TEMPo(50) As String
        Dim Nfile As String
        Nfile = RGlobaL & Empfolder & "Data\" & YoSoy & "_con.ini"
        ' FreeFile picks an unused file number, unlike the fixed number 1 used by
        ' CONF_LOCAL_CLOSE.
        Dim myfile As Short = FreeFile()
        ' Without a file the station has every payment method, as CONF_LOCAL_open gives it.
        LLenarLosMedios("111111111111", "111111111111")
        Try
            FileOpen(myfile, Nfile, OpenMode.Input)
            Do Until EOF(myfile)
                ' Mid from position 2 drops the "Ü" that CONF_LOCAL_CLOSE puts before every line;
                ' TEMPo has slots 0 to 50 and the writer produces 50 lines.
                TEMPo(I) = Mid(LineInput(myfile), 2)
                I = I + 1
            Loop
            ' Text such as "1" converts implicitly to CheckState 1, Checked, which is the numeric
            ' form the writer emits.
            chkstartday.CheckState = TEMPo(0)
            chkfacturaraqui.CheckState = TEMPo(1)
            chkingresoinvent.CheckState = TEMPo(2)
            chkbloqaqui.CheckState = TEMPo(3)
            chkcardaccess.CheckState = TEMPo(4)
            Chkeste2.CheckState = TEMPo(5)
            Chkeste3.CheckState = TEMPo(6)
            chkgav.CheckState = TEMPo(7)
            txtpuertogaveta.Text = TEMPo(8)
            chkdisplay.CheckState = TEMPo(9)
            txtpuertodisplay.Text = TEMPo(10)
            Txtpuertoprinter.Text = TEMPo(11)
            Chkbalanzaok.CheckState = TEMPo(12)
            cmbmodelo.Text = TEMPo(13)
            txtpuertobalanza.Text = TEMPo(14)
            chkslip.CheckState = TEMPo(15)
            cmfacturaaqui.Text = TEMPo(16)
            txtimpresorafact.Text = TEMPo(17)
            cmbpresu.Text = TEMPo(18)
            txtimpreRemota.Text = TEMPo(19)
            Txtprefactura.Text = TEMPo(20)
            txtimpresorB.Text = TEMPo(21)
            txtimpresorA.Text = TEMPo(22)
            chkexigectrl.CheckState = TEMPo(23)
            chkcomanda.CheckState = TEMPo(24)
            nucopiafact.Value = TEMPo(25)
            cmbtipoCMD.Text = TEMPo(26)
            chkotros.CheckState = TEMPo(27)
            cmbremotafact.Text = TEMPo(28)
            chkpesoint.CheckState = TEMPo(29)
            cdesde.Value = TEMPo(30)
            ndesde.Value = TEMPo(31)
            imprePresupuesto.Text = TEMPo(32)
            cHasta.Value = TEMPo(33)
            nhasta.Value = TEMPo(34)
            ' A purely numeric area value counts as no area and clears the box; any other text is
            ' shown as is.
            If IsNumeric(TEMPo(35)) = True Then
                txtarea.Text = ""
            Else
                txtarea.Text = TEMPo(35)
            End If
            ' Printer names shorter than two characters, such as a lone "0", are shown as blank;
            ' the same rule is applied to printers D and E below.
            If TEMPo(36).Length < 2 Then
                TEMPo(36) = ""
            End If
            txtimpresorC.Text = TEMPo(36)
            ' Only the two recognised texts are kept. Anything else, including blank, becomes the
            ' fiscal-printer option when Pfiscal is True and the installed-printers option
            ' otherwise.
            If TEMPo(37) = "Usar Impresora Fiscal" Or TEMPo(37) = "Selección de Impresoras Instaladas" Then
                cmbrecip.Text = TEMPo(37)
            Else
                If Pfiscal = True Then
                    cmbrecip.Text = "Usar Impresora Fiscal"
                Else
                    cmbrecip.Text = "Selección de Impresoras Instaladas"
                End If
            End If
            If TEMPo(38).Length < 2 Then
                TEMPo(38) = ""
            End If
            txtimpresorD.Text = TEMPo(38)
            If TEMPo(39).Length < 2 Then
                TEMPo(39) = ""
            End If
            txtimpresorE.Text = TEMPo(39)
            ' A mask shorter than twelve characters, for example "1101", is replaced by
            ' "111111111111", which switches on every payment method in that group.
            If TEMPo(40).Length < 12 Then
                TEMPo(40) = "111111111111"
            End If
            lblcodatal.Text = Trim(TEMPo(40))
            If TEMPo(41).Length < 12 Then
                TEMPo(41) = "111111111111"
            End If
            lblpdatal.Text = Trim(TEMPo(41))
            ' Replaces the defaults set at the start of the method with the two masks just read.
            LLenarLosMedios(lblcodatal.Text, lblpdatal.Text)
            ' Indexes above 1 are reset to 0, so "3" becomes 0 before DevMerchanProvidersSTR turns
            ' it into combo text; Val of blank text is also 0.
            If Val(TEMPo(42)) > 1 Then
                TEMPo(42) = 0
            End If
            cmbmercanht.Text = DevMerchanProvidersSTR(Val(TEMPo(42)))
            ' The same clamp applies here, so the stored 0 or 1 becomes Unchecked or Checked.
            If Val(TEMPo(43)) > 1 Then
                TEMPo(43) = 0
            End If
            chknomasclave.CheckState = Val(TEMPo(43))
            I = 0
            FileClose(myfile)
        Catch ex As Exception
            FileClose(myfile)
        End Try

    End Sub
    ''' <summary>
    ''' Overwrites the station file with the form state in the exact slot order LOCAL_CONF reads. A
    ''' new setting needs a line appended here and a matching TEMPo index there.
    ''' </summary>
    Public Sub CONF_LOCAL_CLOSE()
        Dim nfile As String
        nfile = RGlobaL & Empfolder & "Data\" & YoSoy & "_con.ini"
        Try
            FileOpen(1, nfile, OpenMode.Output)
            ' A CheckState is written as its number, so a checked box gives "Ü1".
            PrintLine(1, "Ü" & chkstartday.CheckState)
            PrintLine(1, "Ü" & chkfacturaraqui.CheckState)
            PrintLine(1, "Ü" & chkingresoinvent.CheckState)
            PrintLine(1, "Ü" & chkbloqaqui.CheckState)
            PrintLine(1, "Ü" & chkcardaccess.CheckState)
            PrintLine(1, "Ü" & Chkeste2.CheckState)
            PrintLine(1, "Ü" & Chkeste3.CheckState)
            PrintLine(1, "Ü" & chkgav.CheckState)
            PrintLine(1, "Ü" & txtpuertogaveta.Text)
            PrintLine(1, "Ü" & chkdisplay.CheckState)
            PrintLine(1, "Ü" & txtpuertodisplay.Text)
            PrintLine(1, "Ü" & Txtpuertoprinter.Text)
            PrintLine(1, "Ü" & Chkbalanzaok.CheckState)
            PrintLine(1, "Ü" & cmbmodelo.Text)
            PrintLine(1, "Ü" & txtpuertobalanza.Text)
            PrintLine(1, "Ü" & chkslip.CheckState)
            PrintLine(1, "Ü" & cmfacturaaqui.Text)
            PrintLine(1, "Ü" & txtimpresorafact.Text)
            PrintLine(1, "Ü" & cmbpresu.Text)
            PrintLine(1, "Ü" & txtimpreRemota.Text)
            PrintLine(1, "Ü" & Txtprefactura.Text)
            PrintLine(1, "Ü" & txtimpresorB.Text)
            PrintLine(1, "Ü" & txtimpresorA.Text)
            PrintLine(1, "Ü" & chkexigectrl.CheckState)
            PrintLine(1, "Ü" & chkcomanda.CheckState)
            PrintLine(1, "Ü" & nucopiafact.Value)
            PrintLine(1, "Ü" & cmbtipoCMD.Text)
            PrintLine(1, "Ü" & chkotros.CheckState)
            PrintLine(1, "Ü" & cmbremotafact.Text)
            PrintLine(1, "Ü" & chkpesoint.CheckState)
            PrintLine(1, "Ü" & cdesde.Value)
            PrintLine(1, "Ü" & ndesde.Value)
            PrintLine(1, "Ü" & imprePresupuesto.Text)
            PrintLine(1, "Ü" & cHasta.Value)
            PrintLine(1, "Ü" & nhasta.Value)
            PrintLine(1, "Ü" & txtarea.Text)
            PrintLine(1, "Ü" & txtimpresorC.Text)
            PrintLine(1, "Ü" & cmbrecip.Text)
            PrintLine(1, "Ü" & txtimpresorD.Text)
            PrintLine(1, "Ü" & txtimpresorE.Text)

            ' Rebuilds the first mask from its twelve checkboxes in position order, with
            ' chkretiroefectivo in position four. For example, all boxes checked except the third
            ' gives "110111111111", and an indeterminate box contributes "2".
            lblcodatal.Text = chp1.CheckState & chp2.CheckState & chp3.CheckState & chkretiroefectivo.CheckState & chp5.CheckState & _
            chp6.CheckState & chp7.CheckState & chp8.CheckState & chp9.CheckState & chp10.CheckState & _
            chp11.CheckState & chp12.CheckState
            lblpdatal.Text = chpc1.CheckState & chpc2.CheckState & chpc3.CheckState & chpc4.CheckState & _
            chpc5.CheckState & chpc6.CheckState & chpc7.CheckState & chpc8.CheckState & _
            chpc9.CheckState & chpc10.CheckState & chpc11.CheckState & chpc12.CheckState
            PrintLine(1, "Ü" & lblcodatal.Text)
            PrintLine(1, "Ü" & lblpdatal.Text)
            ' The merchant provider is stored as its integer index, which LOCAL_CONF reads at slot
            ' 42 and turns back into text.
            PrintLine(1, "Ü" & DevMerchanProvidersINT(cmbmercanht.Text))
            PrintLine(1, "Ü" & chknomasclave.CheckState)
            ' Six copies of cdesde.Value fill slots 44 to 49, which LOCAL_CONF reads into TEMPo
            ' but assigns to no control.
            PrintLine(1, "Ü" & cdesde.Value)
            PrintLine(1, "Ü" & cdesde.Value)
            PrintLine(1, "Ü" & cdesde.Value)
            PrintLine(1, "Ü" & cdesde.Value)
            PrintLine(1, "Ü" & cdesde.Value)
            PrintLine(1, "Ü" & cdesde.Value)
            FileClose(1)
        Catch ex As Exception
            ' The failure goes to Errores_locales with the error number and message, and then the
            ' file is closed.
            Errores_locales(Err.Number.ToString, ex.Message, "Guardando configuración de valores locales")
            FileClose(1)
        End Try

    End Sub
    ''' <summary>
    ''' The parameters are untyped, so they accept the label texts or literal strings. Each index 1
    ''' to 12 matches the position at which CONF_LOCAL_CLOSE concatenated the same checkbox, with a1
    ''' feeding the chp row and a2 the chpc row.
    ''' </summary>
    Public Sub LLenarLosMedios(ByVal a1, ByVal a2)
        chp1.CheckState = DevuelveParametroCobroyPago(1, a1)
        chp2.CheckState = DevuelveParametroCobroyPago(2, a1)
        chp3.CheckState = DevuelveParametroCobroyPago(3, a1)
        chkretiroefectivo.CheckState = DevuelveParametroCobroyPago(4, a1)
        chp5.CheckState = DevuelveParametroCobroyPago(5, a1)
        chp6.CheckState = DevuelveParametroCobroyPago(6, a1)
        chp7.CheckState = DevuelveParametroCobroyPago(7, a1)
        chp8.CheckState = DevuelveParametroCobroyPago(8, a1)
        chp9.CheckState = DevuelveParametroCobroyPago(9, a1)
        chp10.CheckState = DevuelveParametroCobroyPago(10, a1)
        chp11.CheckState = DevuelveParametroCobroyPago(11, a1)
        chp12.CheckState = DevuelveParametroCobroyPago(12, a1)

        chpc1.CheckState = DevuelveParametroCobroyPago(1, a2)
        chpc2.CheckState = DevuelveParametroCobroyPago(2, a2)
        chpc3.CheckState = DevuelveParametroCobroyPago(3, a2)
        chpc4.CheckState = DevuelveParametroCobroyPago(4, a2)
        chpc5.CheckState = DevuelveParametroCobroyPago(5, a2)
        chpc6.CheckState = DevuelveParametroCobroyPago(6, a2)
        chpc7.CheckState = DevuelveParametroCobroyPago(7, a2)
        chpc8.CheckState = DevuelveParametroCobroyPago(8, a2)
        chpc9.CheckState = DevuelveParametroCobroyPago(9, a2)
        chpc10.CheckState = DevuelveParametroCobroyPago(10, a2)
        chpc11.CheckState = DevuelveParametroCobroyPago(11, a2)
        chpc12.CheckState = DevuelveParametroCobroyPago(12, a2)

    End Sub

    ''' <summary>
    ''' If ConectaLe cannot connect, the method returns without a message and every list stays as it
    ''' was.
    ''' </summary>
    Private Sub CARGARSETUP()
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then

            Exit Sub
        End If
        ' A fresh DataTable on each call keeps rows from an earlier fill from counting toward the
        ' emptiness check.
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select * FROM FIJOS"
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            ' An empty FIJOS table gives a critical message and calls mi_carga(0) only, and none
            ' of the lists are filled.
            If myData.Rows.Count = 0 Then
                MsgBox("No se encuentra la Base de Datos", MsgBoxStyle.Critical, "No existe Base de datos") : mi_carga(0)
            Else
                ' Each fixed list is cleared before adding, so a repeated call does not duplicate
                ' items; these lists hold the choices for the texts LOCAL_CONF puts into the same
                ' combos.
                cmbpresu.Items.Clear()
                cmbpresu.Items.Add("Tipo 1")
                cmbpresu.Items.Add("Tipo 2")
                cmbpresu.Items.Add("Tipo 3")
                cmbmodelo.Items.Clear()
                cmbmodelo.Items.Add("CAS AD-25")
                cmbmodelo.Items.Add("CAS PD I")
                cmbmodelo.Items.Add("CAS PD II")
                cmbmodelo.Items.Add("CAPEL V3")
                cmbmodelo.Items.Add("XACTA XAC-30")
                cmbmodelo.Items.Add("XACTA KSP-30")
                cmbmodelo.Items.Add("PS1XD ACLAS")
                cmbtipoCMD.Items.Clear()
                cmbtipoCMD.Items.Add("Full con Formato 40")
                cmbtipoCMD.Items.Add("Full con Formato 32")
                cmbtipoCMD.Items.Add("Media sin Formato 40")
                cmbtipoCMD.Items.Add("Media sin Formato 32")
                cmbtipoCMD.Items.Add("Mini sin Formato 40")
                cmbtipoCMD.Items.Add("Mini sin Formato 32")
                cmbremotafact.Items.Clear()
                cmbremotafact.Items.Add("1 - Tamaño Ticket")
                cmbremotafact.Items.Add("2 - Tamaño Carta")
                'OJOOOOOOOOOO SI SE DESEA VOLVER VARIABLE LO DEL PAIS AQUI PONERSE VIVO
                lblidcountry.Text = MyCodeCountry
                Dim obj As New Prod_listados
                obj.Country_list_integred(cmbcountry)
                ' The printer list depends on the country id just copied into lblidcountry, so
                ' that label must be set first.
                obj.Dev_printer_integred(cmfacturaaqui, Val(lblidcountry.Text))
                ListarMonedas(cmbmoneda, 0)
                ListarMonedas(cmbmoneda2, 1)
                ListarMonedas(cmbmoneda3, 1)
                obj.MerchantServ_list_integred(cmbmercanht)

                Dim I As Integer = 0
                Dim tipito As String
                'Para llenar los tipos de contribuyentes segun país
                cmbuseriva.Items.Clear()
                ' Taxpayer types 0 to 6 are requested for the current country and blank answers
                ' are skipped, so a country with fewer types gets a shorter list.
                For I = 0 To 6
                    tipito = ElTipo_Contribuyente(I, MyCodeCountry)
                    If tipito <> "" Then
                        cmbuseriva.Items.Add(tipito)
                    End If
                Next
                mi_carga(0)
                mi_carga(1)
                ' Reads the country from cmbcountry only after its list has been filled above.
                Get_Data_Country(cmbcountry.Text)

            End If
            ' The connection is closed on the normal path and after an exception, which is
            ' otherwise swallowed.
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub

End Class
