Imports TFHKA
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.IO.Ports
Imports System
Imports System.Drawing.Printing
Imports System.ServiceModel

Partial Public Class gastos
    Inherits System.Windows.Forms.Form

    Private Sub btnaplica_Click(sender As Object, e As EventArgs) Handles btnaplica.Click

        If CheckBox1.CheckState = CheckState.Unchecked Then
            txtidprov.Text = Nothing
        End If

        If txtprov.Text = Nothing Then
            MsgBox("¡Debe asignar un Proveedor válido!", MsgBoxStyle.Information, "datos incompletos")
            txtprov.Focus()

        ElseIf txtrifprov.Text = Nothing Then
            MsgBox("¡Debe escribir el Rif del Proveedor!", MsgBoxStyle.Information, "datos incompletos")
            txtrifprov.Focus()

        Else
            ajustartipo()

            If lbles.Text = 0 Then
                txtnumfac.Text = Trim(Replace(txtnumfac.Text, "'", ""))

                If txtnumfac.Text = Nothing Then
                    MsgBox("¡Falta el Numero de Factura (0)!", MsgBoxStyle.Information, "datos incompletos")
                    txtnumfac.Focus()
                    Return
                End If

                txtcontrol.Text = Trim(Replace(txtcontrol.Text, "'", ""))

                If txtcontrol.Text = "" Then
                    MsgBox("¡Falta el Numero de Control (00-00000)!", MsgBoxStyle.Information, "datos incompletos")
                    txtcontrol.Focus()
                    Return
                End If

                If Label10.Text = Nothing Then
                    MsgBox("¡Debe seleccionar las caracteristicas de la Factura!", MsgBoxStyle.Information, "datos incompletos")
                    Return
                End If
            ElseIf lbles.Text = 1 Then
                txtnumfac.Text = Trim(Replace(txtnumfac.Text, "'", ""))

                If txtnumfac.Text = Nothing Then
                    MsgBox("¡Falta el Numero de Nota de Credito (0)!", MsgBoxStyle.Information, "datos incompletos")
                    txtnumfac.Focus()
                    Return
                End If

                txtcontrol.Text = Trim(Replace(txtcontrol.Text, "'", ""))

                If txtcontrol.Text = "" Then
                    MsgBox("¡Falta el Numero de Control (00-00000)!", MsgBoxStyle.Information, "datos incompletos")
                    txtcontrol.Focus()
                    Return
                End If

                txtna.Text = Trim(Replace(txtna.Text, "'", ""))

                If txtna.Text = Nothing Then
                    MsgBox("¡Falta el Numero Factura afectada (0)!", MsgBoxStyle.Information, "datos incompletos")
                    txtna.Focus()
                    Return
                End If

                If Label10.Text = Nothing Then
                    MsgBox("¡Debe seleccionar las caracteristicas de la Factura!", MsgBoxStyle.Information, "datos incompletos")
                    Return
                End If

            ElseIf lbles.Text = 4 Then
                txtnumfac.Text = Trim(Replace(txtnumfac.Text, "'", ""))

                If txtnumfac.Text = Nothing Then
                    MsgBox("¡Falta el Numero de Nota de Débito (0)!", MsgBoxStyle.Information, "datos incompletos")
                    txtnumfac.Focus()
                    Return
                End If

                txtcontrol.Text = Trim(Replace(txtcontrol.Text, "'", ""))

                If txtcontrol.Text = "" Then
                    MsgBox("¡Falta el Numero de Control (00-00000)!", MsgBoxStyle.Information, "datos incompletos")
                    txtcontrol.Focus()
                    Return
                End If

                txtna.Text = Trim(Replace(txtna.Text, "'", ""))

                If txtna.Text = Nothing Then
                    MsgBox("¡Falta el Numero Factura afectada (0)!", MsgBoxStyle.Information, "datos incompletos")
                    txtna.Focus()
                    Return
                End If

                If Label10.Text = Nothing Then
                    MsgBox("¡Debe seleccionar las caracteristicas de la Factura!", MsgBoxStyle.Information, "datos incompletos")
                    Return
                End If

            ElseIf lbles.Text = 2 Then
                txtnumfac.Text = Trim(Replace(txtnumfac.Text, "'", ""))

                If txtnumfac.Text = Nothing Then
                    MsgBox("¡Falta el Numero de Recibo (0)!", MsgBoxStyle.Information, "datos incompletos")
                    txtnumfac.Focus()
                    Return
                Else
                    chkentra.CheckState = CheckState.Unchecked
                End If
            Else
                txtnumfac.Text = Trim(Replace(txtnumfac.Text, "'", ""))

                If txtnumfac.Text = Nothing Then
                    MsgBox("¡Falta el Numero de Documento (0)!", MsgBoxStyle.Information, "datos incompletos")
                    txtnumfac.Focus()
                    Return
                Else
                    chkentra.CheckState = CheckState.Unchecked
                End If
            End If

            Dim fechahoy As Date
            Dim fechaplica As Date
            Dim fechaemite As Date
            Dim fechavence As Date
            Dim tipocon As String
            Dim gtotal As Double
            Dim respu As Short
            Dim impcom As Short
            Dim elperi As String
            Dim gascontado As Integer
            fechahoy = CDate(eformatTime(main.lblfecaja.Text))
            fechaplica = CDate(eformatTime(txtaplica.Text))
            fechaemite = CDate(eformatTime(txtemite.Text))

            If CDate(eformatTime(txtemite.Text)) > fechahoy Then
                MsgBox("¡La fecha seleccionada es mayor a la actual!", MsgBoxStyle.Exclamation, "Compras")
                txtemite.Focus()
            ElseIf fechaplica > fechahoy Then
                MsgBox("¡La fecha de aplicación es mayor a la actual!", MsgBoxStyle.Exclamation, "Compras")
                txtemite.Focus()
            ElseIf (fechaplica > fechahoy) Then
                MsgBox("¡No puede Registrar una compra con fecha de Aplicación superior a la actual!", MsgBoxStyle.Exclamation, "Fecha de Registro: " & txtaplica.Text & " -  Fecha de Hoy: " & main.lblfecaja.Text)
                txtaplica.Focus()

            Else

                If ((fechaplica.Year * 12 + fechaplica.Month) < (fechaemite.Year * 12 + fechaemite.Month)) Then 'FECHAS

                    Dim resp As Short
                    MsgBox("¡El Mes (Fecha)de Aplicación de esta compra es menor al mes(Periodo) en curso!", MsgBoxStyle.Exclamation, "Fecha de Registro: " & txtaplica.Value & " Fecha de Hoy: " & main.lblfecaja.Text)
                    resp = MsgBox("Fecha de Emisión: " & txtemite.Value & ", Fecha de Aplicación: " & txtaplica.Text & vbCrLf & "¿Desea Permitir este Cambio? ", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Fecha de Aplicación distinta a Emisión")
                    If resp = vbNo Then
                        txtaplica.Focus()
                        Exit Sub
                    End If

                ElseIf ((fechaplica.Year * 12 + fechaplica.Month) > (fechaemite.Year * 12 + fechaemite.Month)) Then

                    Dim f As Boolean = EF_fechas(txtaplica.Text)
                    If f = True Then
                        elperi = Format(fechaplica.Month, "00") & "/01/" & fechaplica.Year
                    Else
                        elperi = "01/" & Format(fechaplica.Month, "00") & "/" & fechaplica.Year
                    End If
                    txtaplica.Text = elperi
                End If

                fechavence = DateAdd(DateInterval.Month, 12, fechaemite)

                If fechavence < fechahoy Then
                    MsgBox("No puede Registrar un documento con fecha mayor a 12 meses del mes actual", MsgBoxStyle.Exclamation, "Documento Vencido por fecha")
                Else

                    tipocon = "Contado"
                    If cmbcondicion.Text = "Contado" Then
                        tipocon = "Contado"
                    Else
                        tipocon = "Credito"
                    End If

                    If cmbgastos.Text = "" Or cmbgastos.Text = "¡Personalizar la Cuenta!" Then
                        MsgBox("Descripción de Gasto No Valido", MsgBoxStyle.Exclamation, "Tipo de Gasto / Servicio")
                        cmbgastos.Focus()
                    ElseIf txtdescribo.Text = "" Then
                        MsgBox("Especifique una Descipción Breve del Gasto", MsgBoxStyle.Exclamation, "Especifique Detalle de Gasto / Servicio")
                        txtdescribo.Focus()

                    Else
                        MsgBox("Proveedor: " & Microsoft.VisualBasic.Left(txtprov.Text.ToUpper(), 30) & vbCrLf &
                            Label10.Text & " " & txtnumfac.Text & vbCrLf &
                            "Control # " & txtcontrol.Text & vbCrLf &
                            "Condición: " & tipocon & vbCrLf &
                            "Fecha de Documento: " & txtemite.Text & vbCrLf &
                            "Fecha de Vencimiento: " & txtvence.Text & vbCrLf &
                            "Fecha de Aplicación: " & txtaplica.Text & vbCrLf & Label6.Text, MsgBoxStyle.Information, "Datos del Documento")

                        respu = MsgBox("¿Seguro que desea Guardar y Aplicar esta compra de Gastos?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Gastos y Servicios")
                        If respu = vbNo Then Exit Sub
                        Dim grefer As String = ""

                        If Crear = 0 Then
                            If VerificarSiExisteoNoGasto(Val(txtidprov.Text), txtnumfac.Text, txtcontrol.Text) = True Then
                                MsgBox("¡Ya existe una compra con estos mismos datos!", MsgBoxStyle.Exclamation, "Existe una posible dualidad con esta compra")
                                Exit Sub
                            End If

                            grefer = AumentarNumbers("f"c)
                            gascontado = 1
                            If cmbcondicion.Text = "Contado" Then
                                gtotal = lbltotal1.Text
                                impcom = 1
                            Else
                                gtotal = 0
                                impcom = 0
                            End If

                            If CrearVarios("INSERT INTO lista_gastos(gref, gfecha, gfechaa, gnumerof, gncontrol, gnafect, gidprov, gprovnombre, gprovrif, gfechavence, gdescribe, gstatus, gb1, gb2, gb3, gb4, gbex, gbiva1, gbiva2, gbiva3,gbiva4,gvaliv1,gvaliv2,gvaliv3,gvaliv4, gbtotal, gtipo, gfiscal, gnota, gusuario, gequipo, bintro, gvarios, gpagado) VALUES('" & grefer & "', '" & txtemite.Text & "', '" & txtaplica.Text & "', '" & txtnumfac.Text & "', '" & txtcontrol.Text & "', '" & txtna.Text & "', " & Val(txtidprov.Text) & ", '" & Microsoft.VisualBasic.Left(Replace(txtprov.Text.ToUpper(), "'", ""), 140) & "', '" & Microsoft.VisualBasic.Left(Replace(Replace(txtrifprov.Text, ".", ""), "'", ""), 22) & "', '" & txtvence.Text & "', '" & Microsoft.VisualBasic.Left(Replace(txtdescribo.Text, "'", ""), 70) & "', '" & Microsoft.VisualBasic.Left(Replace(cmbgastos.Text, "'", ""), 15) & "', " & Replace(CDbl(txtbase1.Text), ",", ".") & ", " & Replace(CDbl(txtbase2.Text), ",", ".") & ", " & Replace(CDbl(txtbase3.Text), ",", ".") & ", " & Replace(CDbl(txtbase4.Text), ",", ".") & ", " & Replace(CDbl(txtexento.Text), ",", ".") & ", " & Replace(CDbl(lbli1.Text), ",", ".") & ", " & Replace(CDbl(lbli2.Text), ",", ".") & ", " & Replace(CDbl(lbli3.Text), ",", ".") & ", " & Replace(CDbl(lbli4.Text), ",", ".") & ", " & Replace(localIva(0), ",", ".") & ", " & Replace(localIva(1), ",", ".") & ", " & Replace(localIva(2), ",", ".") & ", " & Replace(localIva(3), ",", ".") & ", " & Replace(CDbl(lbltotal1.Text), ",", ".") & "," & impcom & ", " & chkentra.CheckState & ", '" & Val(lbles.Text) & "', '" & UserOnline & "', '" & YoSoy & "', " & Val(lbl66.Text) & ",0," & Replace(gtotal, ",", ".") & ");") = True Then
                                If chkentra.CheckState = CheckState.Checked Then 'ingresa al libro de compras

                                    If cmbtipodoc.Text = "Factura" Then
                                        If CrearVarios("INSERT INTO lbcompras(lbref, lbfecha, lbfechaa, lbrif, lbnombre, lbnfac, lbnnc, lbctrl, lbtipo, lbanula, lbnafec, lbtotal, lbexento, lbbase1, lbiva1, lbbase2, lbiva2, lbbase3, lbiva3, lbbase4, lbiva4,lbvaliv1,lbvaliv2,lbvaliv3,lbvaliv4, lbreten,lgasto) VALUES('" & grefer & "', '" & txtemite.Text & "', '" & txtaplica.Text & "', '" & Replace(txtrifprov.Text.ToUpper(), "'", "") & "', '" & Replace(txtprov.Text.ToUpper(), "'", "") & "', '" & txtnumfac.Text & "', '', '" & txtcontrol.Text & "',0, 0, '', " & Replace(CDbl(lbltotal1.Text), ",", ".") & ", " & Replace(CDbl(txtexento.Text), ",", ".") & ", " & Replace(CDbl(txtbase1.Text), ",", ".") & ", " & Replace(CDbl(lbli1.Text), ",", ".") & ", " & Replace(CDbl(txtbase2.Text), ",", ".") & ", " & Replace(CDbl(lbli2.Text), ",", ".") & ", " & Replace(CDbl(txtbase3.Text), ",", ".") & ", " & Replace(CDbl(lbli3.Text), ",", ".") & "," & Replace(CDbl(txtbase4.Text), ",", ".") & "," & Replace(CDbl(lbli4.Text), ",", ".") & "," & Replace(localIva(0), ",", ".") & "," & Replace(localIva(1), ",", ".") & "," & Replace(localIva(2), ",", ".") & "," & Replace(localIva(3), ",", ".") & ",0,1);") = True Then
                                            MsgBox("¡Reporte de Gastos Almacenado y Aplicado satisfactoriamente!" & vbCrLf & "(Aplicado al Libro de Compras)", MsgBoxStyle.Information, "Compras y Gastos")
                                        End If
                                    ElseIf cmbtipodoc.Text = "Nota de Crédito" Then
                                        If CrearVarios("INSERT INTO lbcompras(lbref, lbfecha, lbfechaa, lbrif, lbnombre, lbnfac, lbnnc, lbctrl, lbtipo, lbanula, lbnafec, lbtotal, lbexento, lbbase1, lbiva1, lbbase2, lbiva2, lbbase3, lbiva3, lbbase4, lbiva4,lbvaliv1,lbvaliv2,lbvaliv3,lbvaliv4, lbreten,lgasto) VALUES('" & grefer & "', '" & txtemite.Text & "', '" & txtaplica.Text & "', '" & Replace(txtrifprov.Text.ToUpper(), "'", "") & "', '" & Replace(txtprov.Text.ToUpper(), "'", "") & "', '', '" & txtnumfac.Text & "', '" & txtcontrol.Text & "',1, 0, '" & txtna.Text & "', -" & Replace(CDbl(lbltotal1.Text), ",", ".") & ", -" & Replace(CDbl(txtexento.Text), ",", ".") & ", -" & Replace(CDbl(txtbase1.Text), ",", ".") & ", -" & Replace(CDbl(lbli1.Text), ",", ".") & ", -" & Replace(CDbl(txtbase2.Text), ",", ".") & ", -" & Replace(CDbl(lbli2.Text), ",", ".") & ", -" & Replace(CDbl(txtbase3.Text), ",", ".") & ", -" & Replace(CDbl(lbli3.Text), ",", ".") & ", -" & Replace(CDbl(txtbase4.Text), ",", ".") & ", -" & Replace(CDbl(lbli4.Text), ",", ".") & "," & Replace(localIva(0), ",", ".") & "," & Replace(localIva(1), ",", ".") & "," & Replace(localIva(2), ",", ".") & "," & Replace(localIva(3), ",", ".") & ",0,1);") = True Then
                                            MsgBox("¡Reporte de Gastos Almacenado y Aplicado satisfactoriamente!" & vbCrLf & "(Aplicado al Libro de Compras)", MsgBoxStyle.Information, "Compras y Gastos")
                                            respu = BuscarFacturaCompraOriginal(txtna.Text, txtidprov.Text, lbltotal1.Text, txtnumfac.Text)
                                        End If
                                    ElseIf cmbtipodoc.Text = "Nota de Débito" Then
                                        If CrearVarios("INSERT INTO lbcompras(lbref, lbfecha, lbfechaa, lbrif, lbnombre, lbnfac, lbnnc, lbctrl, lbtipo, lbanula, lbnafec, lbtotal, lbexento, lbbase1, lbiva1, lbbase2, lbiva2, lbbase3, lbiva3, lbbase4, lbiva4,lbvaliv1,lbvaliv2,lbvaliv3,lbvaliv4, lbreten,lgasto) VALUES('" & grefer & "', '" & txtemite.Text & "', '" & txtaplica.Text & "', '" & Replace(txtrifprov.Text.ToUpper(), "'", "") & "', '" & Replace(txtprov.Text.ToUpper(), "'", "") & "', '', '" & txtnumfac.Text & "', '" & txtcontrol.Text & "',4, 0, '" & txtna.Text & "', " & Replace(CDbl(lbltotal1.Text), ",", ".") & ", " & Replace(CDbl(txtexento.Text), ",", ".") & ", " & Replace(CDbl(txtbase1.Text), ",", ".") & ", " & Replace(CDbl(lbli1.Text), ",", ".") & ", " & Replace(CDbl(txtbase2.Text), ",", ".") & ", " & Replace(CDbl(lbli2.Text), ",", ".") & ", " & Replace(CDbl(txtbase3.Text), ",", ".") & ", " & Replace(CDbl(lbli3.Text), ",", ".") & ", " & Replace(CDbl(txtbase4.Text), ",", ".") & ", " & Replace(CDbl(lbli4.Text), ",", ".") & "," & Replace(localIva(0), ",", ".") & "," & Replace(localIva(1), ",", ".") & "," & Replace(localIva(2), ",", ".") & "," & Replace(localIva(3), ",", ".") & ",0,1);") = True Then
                                            MsgBox("¡Reporte de Gastos Almacenado y Aplicado satisfactoriamente!" & vbCrLf & "(Aplicado al Libro de Compras)", MsgBoxStyle.Information, "Compras y Gastos")
                                        End If
                                    End If

                                    If IsAgenteIva = True Then
                                        Dim tipoDoc As String
                                        If cmbtipodoc.Text = "Factura" Then
                                            tipoDoc = "01 Factura"
                                        ElseIf cmbtipodoc.Text = "Nota de Débito" Then
                                            tipoDoc = "02 Nota de Débito"
                                        Else
                                            tipoDoc = "03 Nota de Crédito"
                                        End If

                                        If lbli1.Text > 0 Then
                                            Dim docnume As String
                                            docnume = Replace(RifEmpresa.ToString, "-", "")
                                            docnume = Trim(Replace(docnume, "-", ""))
                                            Save_RETENCIÓN_line(docnume, txtemite.Text & vbTab & "C" & vbTab & tipoDoc & vbTab & txtrifprov.Text & vbTab & txtnumfac.Text & vbTab & txtcontrol.Text & vbTab & txtna.Text & vbTab & Format(CDbl(lbltotal1.Text), "0.00") & vbTab & Format(CDbl(txtexento.Text), "0.00") & vbTab & Format(CDbl(txtbase1.Text), "0.00") & vbTab & localIva(0) & vbTab & Format(CDbl(lbli1.Text), "0.00") & vbTab & RifEmpresa.ToString & vbTab & 0)
                                        End If
                                        If lbli2.Text > 0 Then
                                            Dim docnume As String
                                            docnume = Replace(RifEmpresa.ToString, "-", "")
                                            docnume = Trim(Replace(docnume, "-", ""))
                                            Save_RETENCIÓN_line(docnume, txtemite.Text & vbTab & "C" & vbTab & tipoDoc & vbTab & txtrifprov.Text & vbTab & txtnumfac.Text & vbTab & txtcontrol.Text & vbTab & txtna.Text & vbTab & Format(CDbl(lbltotal1.Text), "0.00") & vbTab & Format(CDbl(txtexento.Text), "0.00") & vbTab & Format(CDbl(txtbase2.Text), "0.00") & vbTab & localIva(1) & vbTab & Format(CDbl(lbli2.Text), "0.00") & vbTab & RifEmpresa.ToString & vbTab & 0)
                                        End If
                                        If lbli3.Text > 0 Then
                                            Dim docnume As String
                                            docnume = Replace(RifEmpresa.ToString, "-", "")
                                            docnume = Trim(Replace(docnume, "-", ""))
                                            Save_RETENCIÓN_line(docnume, txtemite.Text & vbTab & "C" & vbTab & tipoDoc & vbTab & txtrifprov.Text & vbTab & txtnumfac.Text & vbTab & txtcontrol.Text & vbTab & txtna.Text & vbTab & Format(CDbl(lbltotal1.Text), "0.00") & vbTab & Format(CDbl(txtexento.Text), "0.00") & vbTab & Format(CDbl(txtbase3.Text), "0.00") & vbTab & localIva(2) & vbTab & Format(CDbl(lbli3.Text), "0.00") & vbTab & RifEmpresa.ToString & vbTab & 0)
                                        End If
                                        If lbli4.Text > 0 Then
                                            Dim docnume As String
                                            docnume = Replace(RifEmpresa.ToString, "-", "")
                                            docnume = Trim(Replace(docnume, "-", ""))
                                            Save_RETENCIÓN_line(docnume, txtemite.Text & vbTab & "C" & vbTab & tipoDoc & vbTab & txtrifprov.Text & vbTab & txtnumfac.Text & vbTab & txtcontrol.Text & vbTab & txtna.Text & vbTab & Format(CDbl(lbltotal1.Text), "0.00") & vbTab & Format(CDbl(txtexento.Text), "0.00") & vbTab & Format(CDbl(txtbase4.Text), "0.00") & vbTab & localIva(3) & vbTab & Format(CDbl(lbli4.Text), "0.00") & vbTab & RifEmpresa.ToString & vbTab & 0)
                                        End If
                                    End If

                                Else 'no ingresa al libro de compras
                                    MsgBox("¡Reporte de Gastos Almacenado y Aplicado satisfactoriamente!" & vbCrLf & "(No ingresa al Libro de Compras)", MsgBoxStyle.Information, "Compras y Gastos")
                                End If
                            Else
                                MsgBox("¡Imposible almacenar este gasto, por favor verifique los datos!", MsgBoxStyle.Critical, "Gastos y Servicios")
                                Exit Sub
                            End If
                        Else
                            grefer = lblcompran.Text
                            gascontado = 1
                            If cmbcondicion.Text = "Contado" Then
                                gtotal = lbltotal1.Text
                                impcom = 1
                            Else
                                gtotal = 0
                                impcom = 0
                            End If
                            If CrearVarios("UPDATE lista_gastos set gfecha='" & txtemite.Text & "', gfechaa='" & txtaplica.Text & "', gnumerof='" & txtnumfac.Text & "', gncontrol='" & txtcontrol.Text & "', gnafect='" & txtna.Text & "', gidprov='" & Val(txtidprov.Text) & "', gprovnombre='" & Microsoft.VisualBasic.Left(Replace(txtprov.Text.ToUpper(), "'", ""), 140) & "', gprovrif='" & Microsoft.VisualBasic.Left(Replace(Replace(txtrifprov.Text, ".", ""), "'", ""), 22) & "', gfechavence='" & txtvence.Text & "', gdescribe='" & Microsoft.VisualBasic.Left(Replace(txtdescribo.Text, "'", ""), 70) & "', gstatus='" & Microsoft.VisualBasic.Left(Replace(cmbgastos.Text, "'", ""), 15) & "', gb1=" & Replace(CDbl(txtbase1.Text), ",", ".") & ", gb2=" & Replace(CDbl(txtbase2.Text), ",", ".") & ", gb3=" & Replace(CDbl(txtbase3.Text), ",", ".") & ", gb4=" & Replace(CDbl(txtbase4.Text), ",", ".") & ", gbex=" & Replace(CDbl(txtexento.Text), ",", ".") & ", gbiva1=" & Replace(CDbl(lbli1.Text), ",", ".") & ", gbiva2=" & Replace(CDbl(lbli2.Text), ",", ".") & ", gbiva3=" & Replace(CDbl(lbli3.Text), ",", ".") & ", gbiva4=" & Replace(CDbl(lbli4.Text), ",", ".") & ", gvaliv1=" & Replace(localIva(0), ",", ".") & ", gvaliv2=" & Replace(localIva(1), ",", ".") & ", gvaliv3=" & Replace(localIva(2), ",", ".") & ", gvaliv4=" & Replace(localIva(3), ",", ".") & ", gbtotal=" & Replace(CDbl(lbltotal1.Text), ",", ".") & ", gtipo=" & impcom & ", gnota='" & Val(lbles.Text) & "', gfiscal=" & Val(chkentra.CheckState) & ", gusuario='" & UserOnline & "', gequipo='" & YoSoy & "', bintro=" & Val(lbl66.Text) & ",gvarios=0, gpagado=" & Replace(gtotal, ",", ".") & " where gref ='" & grefer & "';") = True Then
                                If chkentra.Tag = "SI" Then CrearVarios("delete from lbcompras where lbref ='" & grefer & "';", 1)
                                If chkentra.CheckState = CheckState.Checked Then 'ingresa al libro de compras

                                    If cmbtipodoc.Text = "Factura" Then
                                        If CrearVarios("INSERT INTO lbcompras(lbref, lbfecha, lbfechaa, lbrif, lbnombre, lbnfac, lbnnc, lbctrl, lbtipo, lbanula, lbnafec, lbtotal, lbexento, lbbase1, lbiva1, lbbase2, lbiva2, lbbase3, lbiva3, lbbase4, lbiva4,lbvaliv1,lbvaliv2,lbvaliv3,lbvaliv4,lbreten,lgasto) VALUES('" & grefer & "', '" & txtemite.Text & "', '" & txtaplica.Text & "', '" & Replace(txtrifprov.Text.ToUpper(), "'", "") & "', '" & Replace(txtprov.Text.ToUpper(), "'", "") & "', '" & txtnumfac.Text & "', '','" & txtcontrol.Text & "',0, 0,''," & Replace(CDbl(lbltotal1.Text), ",", ".") & ", " & Replace(CDbl(txtexento.Text), ",", ".") & "," & Replace(CDbl(txtbase1.Text), ",", ".") & ", " & Replace(CDbl(lbli1.Text), ",", ".") & ", " & Replace(CDbl(txtbase2.Text), ",", ".") & ", " & Replace(CDbl(lbli2.Text), ",", ".") & "," & Replace(CDbl(txtbase3.Text), ",", ".") & ", " & Replace(CDbl(lbli3.Text), ",", ".") & "," & Replace(CDbl(txtbase4.Text), ",", ".") & "," & Replace(CDbl(lbli4.Text), ",", ".") & "," & Replace(localIva(0), ",", ".") & "," & Replace(localIva(1), ",", ".") & "," & Replace(localIva(2), ",", ".") & "," & Replace(localIva(3), ",", ".") & ",0,1);") = True Then
                                            MsgBox("¡Reporte de Gastos Modificado y Aplicado satisfactoriamente!" & vbCrLf & "(Aplicado al Libro de Compras)", MsgBoxStyle.Information, "Compras y Gastos")
                                        End If
                                    ElseIf cmbtipodoc.Text = "Nota de Crédito" Then
                                        If CrearVarios("INSERT INTO lbcompras(lbref, lbfecha, lbfechaa, lbrif, lbnombre, lbnfac, lbnnc, lbctrl, lbtipo, lbanula, lbnafec, lbtotal, lbexento, lbbase1, lbiva1, lbbase2, lbiva2, lbbase3, lbiva3, lbbase4,lbiva4,lbvaliv1,lbvaliv2,lbvaliv3,lbvaliv4,lbreten,lgasto) VALUES('" & grefer & "', '" & txtemite.Text & "', '" & txtaplica.Text & "', '" & Replace(txtrifprov.Text.ToUpper(), "'", "") & "', '" & Replace(txtprov.Text.ToUpper(), "'", "") & "', '', '" & txtnumfac.Text & "','" & txtcontrol.Text & "',1, 0,'" & txtna.Text & "',-" & Replace(CDbl(lbltotal1.Text), ",", ".") & ", -" & Replace(CDbl(txtexento.Text), ",", ".") & ",-" & Replace(CDbl(txtbase1.Text), ",", ".") & ", -" & Replace(CDbl(lbli1.Text), ",", ".") & ", -" & Replace(CDbl(txtbase2.Text), ",", ".") & ", -" & Replace(CDbl(lbli2.Text), ",", ".") & ",-" & Replace(CDbl(txtbase3.Text), ",", ".") & ", -" & Replace(CDbl(lbli3.Text), ",", ".") & ",-" & Replace(CDbl(txtbase4.Text), ",", ".") & ",-" & Replace(CDbl(lbli4.Text), ",", ".") & "," & Replace(localIva(0), ",", ".") & "," & Replace(localIva(1), ",", ".") & "," & Replace(localIva(2), ",", ".") & "," & Replace(localIva(3), ",", ".") & ",0,1);") = True Then
                                            MsgBox("¡Reporte de Gastos Modificado y Aplicado satisfactoriamente!" & vbCrLf & "(Aplicado al Libro de Compras)", MsgBoxStyle.Information, "Compras y Gastos")
                                        End If
                                    ElseIf cmbtipodoc.Text = "Nota de Débito" Then
                                        If CrearVarios("INSERT INTO lbcompras(lbref, lbfecha, lbfechaa, lbrif, lbnombre, lbnfac, lbnnc, lbctrl, lbtipo, lbanula, lbnafec, lbtotal, lbexento, lbbase1, lbiva1, lbbase2, lbiva2, lbbase3, lbiva3, lbbase4,lbiva4,lbvaliv1,lbvaliv2,lbvaliv3,lbvaliv4,lbreten,lgasto) VALUES('" & grefer & "', '" & txtemite.Text & "', '" & txtaplica.Text & "', '" & Replace(txtrifprov.Text.ToUpper(), "'", "") & "', '" & Replace(txtprov.Text.ToUpper(), "'", "") & "', '', '" & txtnumfac.Text & "','" & txtcontrol.Text & "',4, 0,'" & txtna.Text & "', " & Replace(CDbl(lbltotal1.Text), ",", ".") & ", " & Replace(CDbl(txtexento.Text), ",", ".") & "," & Replace(CDbl(txtbase1.Text), ",", ".") & ", " & Replace(CDbl(lbli1.Text), ",", ".") & ", " & Replace(CDbl(txtbase2.Text), ",", ".") & ", " & Replace(CDbl(lbli2.Text), ",", ".") & "," & Replace(CDbl(txtbase3.Text), ",", ".") & ", " & Replace(CDbl(lbli3.Text), ",", ".") & "," & Replace(CDbl(txtbase4.Text), ",", ".") & "," & Replace(CDbl(lbli4.Text), ",", ".") & "," & Replace(localIva(0), ",", ".") & "," & Replace(localIva(1), ",", ".") & "," & Replace(localIva(2), ",", ".") & "," & Replace(localIva(3), ",", ".") & ",0,1);") = True Then
                                            MsgBox("¡Reporte de Gastos Modificado y Aplicado satisfactoriamente!" & vbCrLf & "(Aplicado al Libro de Compras)", MsgBoxStyle.Information, "Compras y Gastos")
                                        End If
                                    End If

                                    If IsAgenteIva = True Then
                                        Dim tipoDoc As String
                                        If cmbtipodoc.Text = "Factura" Then
                                            tipoDoc = "01 Factura"
                                        ElseIf cmbtipodoc.Text = "Nota de Débito" Then
                                            tipoDoc = "02 Nota de Débito"
                                        Else
                                            tipoDoc = "03 Nota de Crédito"
                                        End If

                                        If lbli1.Text > 0 Then
                                            Dim docnume As String
                                            docnume = Replace(RifEmpresa.ToString, "-", "")
                                            docnume = Trim(Replace(docnume, "-", ""))
                                            Save_RETENCIÓN_line(docnume, txtemite.Text & vbTab & "C" & vbTab & tipoDoc & vbTab & txtrifprov.Text & vbTab & txtnumfac.Text & vbTab & txtcontrol.Text & vbTab & txtna.Text & vbTab & Format(CDbl(lbltotal1.Text), "0.00") & vbTab & Format(CDbl(txtexento.Text), "0.00") & vbTab & Format(CDbl(txtbase1.Text), "0.00") & vbTab & localIva(0) & vbTab & Format(CDbl(lbli1.Text), "0.00") & vbTab & RifEmpresa.ToString & vbTab & 0)
                                        End If
                                        If lbli2.Text > 0 Then
                                            Dim docnume As String
                                            docnume = Replace(RifEmpresa.ToString, "-", "")
                                            docnume = Trim(Replace(docnume, "-", ""))
                                            Save_RETENCIÓN_line(docnume, txtemite.Text & vbTab & "C" & vbTab & tipoDoc & vbTab & txtrifprov.Text & vbTab & txtnumfac.Text & vbTab & txtcontrol.Text & vbTab & txtna.Text & vbTab & Format(CDbl(lbltotal1.Text), "0.00") & vbTab & Format(CDbl(txtexento.Text), "0.00") & vbTab & Format(CDbl(txtbase2.Text), "0.00") & vbTab & localIva(1) & vbTab & Format(CDbl(lbli2.Text), "0.00") & vbTab & RifEmpresa.ToString & vbTab & 0)
                                        End If
                                        If lbli3.Text > 0 Then
                                            Dim docnume As String
                                            docnume = Replace(RifEmpresa.ToString, "-", "")
                                            docnume = Trim(Replace(docnume, "-", ""))
                                            Save_RETENCIÓN_line(docnume, txtemite.Text & vbTab & "C" & vbTab & tipoDoc & vbTab & txtrifprov.Text & vbTab & txtnumfac.Text & vbTab & txtcontrol.Text & vbTab & txtna.Text & vbTab & Format(CDbl(lbltotal1.Text), "0.00") & vbTab & Format(CDbl(txtexento.Text), "0.00") & vbTab & Format(CDbl(txtbase3.Text), "0.00") & vbTab & localIva(2) & vbTab & Format(CDbl(lbli3.Text), "0.00") & vbTab & RifEmpresa.ToString & vbTab & 0)
                                        End If
                                        If lbli4.Text > 0 Then
                                            Dim docnume As String
                                            docnume = Replace(RifEmpresa.ToString, "-", "")
                                            docnume = Trim(Replace(docnume, "-", ""))
                                            Save_RETENCIÓN_line(docnume, txtemite.Text & vbTab & "C" & vbTab & tipoDoc & vbTab & txtrifprov.Text & vbTab & txtnumfac.Text & vbTab & txtcontrol.Text & vbTab & txtna.Text & vbTab & Format(CDbl(lbltotal1.Text), "0.00") & vbTab & Format(CDbl(txtexento.Text), "0.00") & vbTab & Format(CDbl(txtbase4.Text), "0.00") & vbTab & localIva(3) & vbTab & Format(CDbl(lbli4.Text), "0.00") & vbTab & RifEmpresa.ToString & vbTab & 0)
                                        End If
                                    End If

                                Else 'no ingresa al libro de compras
                                    MsgBox("¡Reporte de Gastos Modificado y Aplicado satisfactoriamente!" & vbCrLf & "(No ingresa al Libro de Compras)", MsgBoxStyle.Information, "Compras y Gastos")
                                End If
                            Else
                                MsgBox("¡Imposible Modificar este Gasto, por favor verifique los datos!", MsgBoxStyle.Critical, "Gastos y Servicios")
                                Exit Sub
                            End If

                        End If

                        lastprov.Length = 0
                        lastprov.Append(txtprov.Text & "ƒ" & txtrifprov.Text & "ƒ" & txtidprov.Text)
                        LIMPIAR_tODOS()
                        btnaplica.Enabled = False
                        btnfin.Enabled = False
                        lblcompran.Text = Nothing
                        Panel1.Enabled = False
                        cmbtipodoc.Text = "Factura"
                        cmbcaracteristicas.Text = "Forma Libre"
                        cmbcondicion.Text = "Contado"
                        EliminarCompraToolStripMenuItem.Enabled = False
                        EditarGastoServicioToolStripMenuItem.Enabled = False
                        ToolStripButton1.Enabled = False
                        cmbmoving.Text = "MES ACTUAL"
                        CargarGastos(date1.Text, date2.Text, "MES ACTUAL")

                    End If

                End If

            End If

        End If

    End Sub


End Class
