Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports JalvaFen.modMaster
Imports System.Xml.XPath
Imports System.Threading.Thread
Imports JalvaFen.modSetup
Imports JalvaFen.Prod_listados
Imports JalvaFen.fiscales

Partial Public Class setup
    Inherits System.Windows.Forms.Form

    Private Sub tlsave_Click(sender As Object, e As EventArgs) Handles tlsave.Click

        If Not ltrue Then
            If Not ValidarDatosACTs(Replace(txtrifempresa.Text, "-", "")) Then

                If txtrifempresa.Text = "DEMO" And txtnameenpresa.Text = "DEMO" Then MakeCositas()

                If Not Legaliza() Then
                    Iva1 = 11
                    txtnameenpresa.Text = "Demo Sistemas DordaBex"
                    txtrifempresa.Text = "NIT - 0236.255-1"
                    cmfacturaaqui.Text = "Forma Libre Estandar"
                    Exit Sub
                End If
            End If
        End If
        If cmbcountry.Text = "" Then
            MsgBox("¡Debe escoger el nombre de Pais!", MsgBoxStyle.Exclamation, "Nombre del Pais")
            TabControl1.SelectTab(6)

            Exit Sub
        End If

        If butsavec.Enabled Then
            MsgBox("¡No puede salir hasta que termine con los correlativos!", MsgBoxStyle.Exclamation, "Funcion no permitida")
            Exit Sub
        End If

        If chkcomanda.CheckState = CheckState.Checked And txtimpresorA.Text = "" Then
            MsgBox("¡Debe especificar Impresoras para Enunciado de productos!", MsgBoxStyle.Exclamation, "Error en campo")
            Exit Sub
        End If

        If cmbuseriva.Text = "" Then

            MsgBox("¡Falta seleccionar el tipo de contribuyente!", MsgBoxStyle.Exclamation, "Error en campo")
            Exit Sub
        End If

        If Not IsNumeric(txtmireten.Text) Then
            txtmireten.Text = 0
        End If

        If Not IsNumeric(txtvalormoneda2.Text) Then
            txtvalormoneda2.Text = 0
        End If
        If Not IsNumeric(txtvalormoneda3.Text) Then
            txtvalormoneda3.Text = 0
        End If
        If chkpermiteotra.CheckState = CheckState.Checked Then
            If cmbmoneda2.Text = "" Or txtvalormoneda2.Text <= 0 Then
                MsgBox("Valores incorrectos para La Moneda B y el valor de Cambio", MsgBoxStyle.Exclamation, "Moneda B con inconsistencia de Valores")
                Exit Sub
            End If
            If cmbmoneda3.Text = "" Or txtvalormoneda3.Text <= 0 Then
                MsgBox("Valores incorrectos para La Moneda C y el valor de Cambio", MsgBoxStyle.Exclamation, "Moneda C con inconsistencia de Valores")
                Exit Sub
            End If
        End If

        If chkmesasSer.CheckState = CheckState.Unchecked And chkBarrasServ.CheckState = CheckState.Unchecked Then
            nuservicios.Value = 0
        End If

        If Val(lblidcountry.Text) = 170 Then


            If cmfacturaaqui.Text = "Factura Digital Dfacture" Then


                If cmbremotafact.Text = "" Or txtimpreRemota.Text = "" Then
                    MsgBox("¡Si Utiliza el protocolo de facturación Digital debe especificar un tipo de facturación Remota!", MsgBoxStyle.Exclamation, "Falta Definir Documento Alternativo")
                    Exit Sub
                End If


            End If

        End If

        If chkvpos.CheckState = CheckState.Checked Then
            Dim iniciamerchan As New Prod_listados
            Dim mercanht As Int32 = iniciamerchan.DevMerchanProvidersINT(cmbmercanht.Text)
            If mercanht > 0 Then
                Dim mchruns As New MchSePotocols
                If mchruns.ChecK_Status_RunN(mercanht) Then
                    If Not mchruns.ChecK_Status_legalN(mercanht, RifEmpresa.ToString) Then
                        MsgBox("¡No esta contratado el Servicio " & cmbmercanht.Text & " para esta empresa!", MsgBoxStyle.Exclamation, "Error de Contrato")
                    End If
                Else
                    MsgBox("¡No está funcionando el Servicio " & cmbmercanht.Text & " en este Equipo!", MsgBoxStyle.Exclamation, "Error de Servicio Merchant")
                    Exit Sub
                End If
            End If

        Else
            cmbmercanht.Text = "No Determinado"
        End If


        If Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 16) = "Impresora Fiscal" Then

            Dim hfiscales As New fiscales
            hfiscales.Set_CerrarPuertos(ImpFact.ToString)


            PFpuerto.Length = 0
            PFpuerto.Append(Txtpuertoprinter.Text)

            hfiscales.Set_IniciaPF(cmfacturaaqui.Text)
            hfiscales.Get_FuncionesPF(cmfacturaaqui.Text, 0)

            If Trim(SerialMaquinaN.ToString).Length < 1 Then
                PFNerror = True
            End If

            If Not PFNerror Then
                MsgBox("La impresora Fiscal fue configurada Satisfactoriamente " & vbNewLine & cmfacturaaqui.Text & ", Serial: " & SerialMaquinaN.ToString, MsgBoxStyle.Information, "Impresora Fiscal")
                Pfiscal = True

                If txtmensaje1.Tag <> txtmensaje1.Text Then hfiscales.SET_AsignarMensaje(cmfacturaaqui.Text, txtmensaje1.Text)
                hfiscales.Set_Configurar(cmfacturaaqui.Text)
            Else
                Pfiscal = False
                MsgBox("No Existe ninguna Impresora fiscal Instalada" & vbNewLine & "Verifique la Instalación de la misma o seleccione una impresora no fiscal", MsgBoxStyle.Critical, "Impresora Fiscal")
                Exit Sub
            End If
        Else
            Pfiscal = False
        End If

        Dim cp As New Correo


        FindRifHeres(Trim(txtrifempresa.Text).ToUpper)
        txtnameenpresa.Text = NombreEmpresa.ToString
        txtrifempresa.Text = RifEmpresa.ToString

        If cmbuseriva.Text = "CONTRIBUYENTE ESPECIAL" Then

            cmbuseriva.Text = "CONTRIBUYENTE ORDINARIO Y AGT. DE RETENCION"
        End If

        If EjecutarSql("UPDATE fijos SET hempresaf=@p0,hregistro=@p1,hdireccion=@p2,htelefono=@p3,hotros=@p4,hmensaje1=@p5,hmensaje2=@p6,hmensaje3=@p7,hmensaje4=@p8,hmensaje5=@p9,hvende='" & chkexigevende.CheckState & "',himprire='" & chkimprimealfinal.CheckState & "',hservicio='" & nuservicios.Value & "',hmesas='" & numesas.Value & "',hbarras='" & nubarras.Value & "',hvacio1='" & chkoblibames.CheckState & "',hvacio2='" & 0 & "',hmasdesc=@p10,htipocontribuye=" & Val(lblidcontribuye.Text) & ",hiva1=@p11,hiva2=@p12,hiva3=@p13,hiva4=@p14,hfmone1=@p15,hfmone2=@p16,hfmone3=@p17,hvmone2=@p18,hvmone3=@p19,hndecr=@p20,hndect=@p21,hdec='',hmil='',hinv1='" & chkpreciossiniva.CheckState & "',hinv2='" & chkrefeshow.CheckState & "',hinv3='" & chkcmdfactura.CheckState & "',hinv4='" & chkmesasSer.CheckState & "',hinv5='" & chkBarrasServ.CheckState & "',hinv6='" & chkservicios.CheckState & "',hinv7='" & chkdep.CheckState & "',hinv8='" & chkpermiter.CheckState & "',hinv9='" & chkmenos.CheckState & "',hinv10='" & chkpvp2.CheckState & "',hinv11='" & chkprecierre.CheckState & "',hinv12=" & Val(nudelivery.Value) & ",hinv13='" & chkDelivServ.CheckState & "',hinv14='" & chksucur.CheckState & "',hinv15='" & chkenddays.CheckState & "',hinv16='" & chkcupones.CheckState & "',hinv17=" & Val(numaxlinetableb.Value) & ",hinv18=" & Val(nuanchoespacio.Value) & ",hinv19=" & Val(nucolmesas.Value) & ",hinv20=" & Val(nualtolineamesas.Value) & ",hinv21='" & chkagrup.CheckState & "',hinv22='" & chkpermiteotra.CheckState & "',hinter='" & chkenviar.CheckState & "',hinter2='" & chkenviainicio.CheckState & "',hinter3='" & chkenviafinal.CheckState & "',hse1=" & Chkdevolver.CheckState & ",hse2=" & chkdescuentos.CheckState & ",hse3=" & chkbox.CheckState & ",hse4=" & chkexigemoverpto.CheckState & ",hse5=" & chkvpos.CheckState & ",hse6=" & Val(nucoltable.Value) & ",hse7=" & Val(nulinetable.Value) & ",hse8=" & Val(numaxlinetable.Value) & ",hse9=" & Val(nucoltableb.Value) & ",hse10=" & Val(nulinetableb.Value) & ",hback1=" & rb1copy.CheckState & ",hback2=" & rb2copy.CheckState & ",hback3=" & rb3copy.CheckState & ",hback4=" & rb4copy.CheckState & ",hmodifica='" & Today.Date & "',husuer=@p22,hcountry=@p23,hmonsim='',hivareten=@p24;", Replace(UCase(txtnameenpresa.Text), "'", ""), "%" & cp.EncriptarCadena(Replace(txtrifempresa.Text.ToUpper, "'", "")), Replace(txtdireccione.Text, "'", ""), Replace(txttelefonoe.Text, "'", ""), Replace(txtotrose.Text, "'", ""), Replace(txtmensaje1.Text, "'", ""), Replace(txtmensaje2.Text, "'", ""), Replace(txtmensaje3.Text, "'", ""), Replace(txtinfact.Text, "'", ""), Replace(txtotrfiscal.Text, "'", ""), nudescuento.Text, txtiva1.Text, txtiva2.Text, txtiva3.Text, txtiva4.Text, cmbmoneda.Text, cmbmoneda2.Text, cmbmoneda3.Text, txtvalormoneda2.Text, txtvalormoneda3.Text, Nudecimales.Text, Nutotales.Text, UserOnline, cmbcountry.Text.ToUpper, Replace(CDbl(txtmireten.Text), ",", ".")) >= 0 Then
            MsgBox("¡Los cambios se han realizado satisfactoriamente!" & vbNewLine & "Debe cerrar y Abrir nuevamente el programa,para aplicar la configuración", MsgBoxStyle.Information, "Configuración Realizada")
            CONF_LOCAL_CLOSE()
            ReinicioEmpresa()
            Me.Close()
            Me.Dispose()
        Else
            MsgBox("¡No se han ejecutado los cambios porque existen errores de datos!", MsgBoxStyle.Exclamation, "Configuración Fallida")
        End If

    End Sub

    Private Sub setup_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()

    End Sub

    Private Sub setup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label2.Text = IDpais.ToString()
        Label69.Text = "1.0.49 - 23MR20"
        Label62.Text = "Tasa 1 (" & IVApais.ToString & ")"
        Label61.Text = "Tasa 2 (" & IVApais.ToString & ")"
        Label41.Text = "Tasa 3 (" & IVApais.ToString & ")"
        Label1.BackColor = MyColorDordaBex
        lblbasic.BackColor = MyColorDordaBex
        Label73.BackColor = MyColorDordaBex
        Label85.BackColor = MyColorDordaBex
        lblformatoseimp.BackColor = MyColorDordaBex
        Label112.BackColor = MyColorDordaBex
        lblinternet1.BackColor = MyColorDordaBex
        Label65.BackColor = MyColorDordaBex

        Label168.BackColor = MyColorDordaBex
        Label304.BackColor = MyColorDordaBex
        Label164.BackColor = MyColorDordaBex
        Label332.BackColor = MyColorDordaBex
        Label173.BackColor = MyColorDordaBex

        chkpreciossiniva.Text = "Precios de Venta con (" & IVApais.ToString & ") Incluido"
        CARGARSETUP()

        TraerCorrelativos()
        LOCAL_CONF()
        abrirCF_CorreoLocal()

        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Servicios\" & "logo1.jpg") Then
            Try


                If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Servicios\" & "logo.jpg") Then
                    My.Computer.FileSystem.DeleteFile(RGlobaL & Empfolder & "Servicios\" & "logo.jpg")
                End If
                My.Computer.FileSystem.RenameFile(RGlobaL & Empfolder & "Servicios\" & "logo1.jpg", "logo.jpg")

            Catch ex As Exception

            End Try

        End If

        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Servicios\" & "logo.jpg") Then

            pboxlogo.Image = Image.FromFile(RGlobaL & Empfolder & "Servicios\" & "logo.jpg")

        End If

        If eformatTime("31/12/2011") = "31/12/2011" Then
            rbt1.Checked = True
            rbt2.Checked = False
        Else
            rbt2.Checked = True
            rbt1.Checked = False

        End If

    End Sub
    Private Sub TraerCorrelativos()
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Exit Sub

        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "Select * FROM correlos;"
        myAdapter.SelectCommand = myCommand
        Try

            myAdapter.Fill(myData)


            If myData.Rows.Count = 0 Then
                txtfacn.Text = 0
                txtnotafn.Text = 0
                txtdebfn.Text = 0
                txtordenfn.Text = 0
                txtpresIfn.Text = 0
                txtnotafn.Text = 0

                txtrecibointerno.Text = 0
                txtpresfn.Text = 0
                txtpedidos.Text = 0
                TextBox2.Text = 0
                txttiquetepos.Text = 0
                txttrasfn.Text = 0
                txtajustafn.Text = 0
                txtordencompra.Text = 0
                TextBox3.Text = 0
                txtcomandas.Text = 0
                txtboletas.Text = 0
                txtempty1.Text = 0
                txtempty2.Text = 0
                txtempty3.Text = 0

            Else
                txtfacn.Text = myData.Rows(0).Item("corre1").ToString
                txtnotafn.Text = myData.Rows(0).Item("corre2").ToString
                txtdebfn.Text = myData.Rows(0).Item("corre3").ToString
                txtordenfn.Text = myData.Rows(0).Item("corre4").ToString
                txtpresIfn.Text = myData.Rows(0).Item("corre5").ToString
                txtnumcompras.Text = myData.Rows(0).Item("corre6").ToString
                txtrecibointerno.Text = myData.Rows(0).Item("corre7").ToString

                txtpresfn.Text = myData.Rows(0).Item("corre8").ToString
                txtpedidos.Text = myData.Rows(0).Item("corre9").ToString
                TextBox2.Text = myData.Rows(0).Item("corre10").ToString
                txttiquetepos.Text = myData.Rows(0).Item("corre11").ToString
                txttrasfn.Text = myData.Rows(0).Item("corre12").ToString
                txtajustafn.Text = myData.Rows(0).Item("corre13").ToString
                txtordencompra.Text = myData.Rows(0).Item("corre14").ToString
                TextBox3.Text = myData.Rows(0).Item("corre15").ToString
                txtcomandas.Text = myData.Rows(0).Item("corre16").ToString
                txtboletas.Text = myData.Rows(0).Item("corre17").ToString
                txtempty1.Text = myData.Rows(0).Item("corre18").ToString
                txtempty2.Text = myData.Rows(0).Item("corre19").ToString
                txtempty3.Text = myData.Rows(0).Item("corre20").ToString
            End If

            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try


    End Sub

End Class
