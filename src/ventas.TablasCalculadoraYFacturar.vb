' Loads and saves the captions of two button panels as tab-separated text files in the Data
' folder, animates the "product added" notice with a timer, and feeds on-screen keypad presses
' into the search, price or quantity field according to elan. It also checks a sale and hands its
' totals to the Pagos dialog for billing. Every file routine opens file number 1, so each must
' close it before another one opens it. Panel A is stored in TableCCs.baq with lines tagged "g1",
' and panel B in TableCCsB.baq with lines tagged "g2".
#Region "Imports"

Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.ServiceModel.Description
Imports TfhkaNet.IF
Imports System.Threading


#End Region


Partial Public Class ventas
    Inherits System.Windows.Forms.Form

#Region "Variables Privadas"

#End Region


#Region "Botones Departamento #A, inhabilitado"
    Private Sub Start_New_TablaA()

        ' With no saved file, the buttons keep whatever captions they already have.
        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Data\TableCCs.baq") = False Then

            Exit Sub
        End If

        Try


            FileOpen(1, RGlobaL & Empfolder & "Data\TableCCs.baq", OpenMode.Input)
            ' x counts every line read, not only "g1" lines, so a button's index is its line
            ' position in the file; lines past NbotonesA are read but ignored.
            Dim x As Short = 1
            Dim Vektor(2) As String

            Do Until EOF(1)
                ' A "g1" line with no tab yields a one-element array, so Vektor(1) throws and the
                ' outer Catch ends the load; buttons already set keep their captions.
                Vektor = Split(LineInput(1), vbTab)
                If Vektor(0) = "g1" And x <= NbotonesA Then
                    BotonA(x).Text = Vektor(1)

                    Try

                        Dim Vektorb(2) As String
                        ' The text before the first dash names the image. For example, "Soda-12"
                        ' asks Returnimage for "Soda" with ".jpg" in the Data folder, and a
                        ' caption starting with a dash loads no image.
                        Vektorb = Split(Vektor(1), "-")
                        If Vektorb(0) <> "" Then
                            BotonA(x).BackgroundImage = Returnimage(Vektorb(0), RGlobaL & Empfolder & "Data\", ".jpg")
                            BotonA(x).BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
                        End If
                    Catch ex As Exception
                        ' A failed image load clears only that button's picture; its caption and
                        ' the rest of the loop are kept.
                        BotonA(x).BackgroundImage = Nothing
                    End Try
                End If
                x = x + 1
            Loop

            FileClose(1)
        Catch ex As Exception

            FileClose(1)
        Finally
            FileClose(1)
        End Try
    End Sub


#End Region


#Region "Botones Departamento #B"
    Private Sub Start_New_TablaB()

        ' Same scheme as panel A, with tag "g2", the TableCCsB.baq file and the NbotonesB limit; x
        ' again counts every line in the file.
        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Data\TableCCsB.baq") = False Then


            Exit Sub
        End If

        Try


            FileOpen(1, RGlobaL & Empfolder & "Data\TableCCsB.baq", OpenMode.Input)
            Dim x As Short = 1
            Dim Vektor(2) As String

            Do Until EOF(1)
                Vektor = Split(LineInput(1), vbTab)
                If Vektor(0) = "g2" And x <= NbotonesB Then
                    BotonB(x).Text = Vektor(1)

                    Try

                        Dim Vektorb(2) As String
                        Vektorb = Split(Vektor(1), "-")
                        If Vektorb(0) <> "" Then
                            BotonB(x).BackgroundImage = Returnimage(Vektorb(0), RGlobaL & Empfolder & "Data\", ".jpg")
                            BotonB(x).BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
                        End If
                    Catch ex As Exception
                        BotonB(x).BackgroundImage = Nothing
                    End Try
                End If
                x = x + 1
            Loop

            FileClose(1)
        Catch ex As Exception

            FileClose(1)
        Finally
            FileClose(1)
        End Try
    End Sub

#End Region

#Region "Seteo de Botonos V4.5.1" 'Salvados en archivo lineal 

    Private Function EliminarTablas() As Boolean

        Try


            ' B is deleted only when A exists, and the result is True only if A existed. If only
            ' TableCCsB.baq is present, it stays and False is returned.
            If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Data\TableCCs.baq") Then
                My.Computer.FileSystem.DeleteFile(RGlobaL & Empfolder & "Data\TableCCs.baq")
                If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Data\TableCCsB.baq") Then
                    My.Computer.FileSystem.DeleteFile(RGlobaL & Empfolder & "Data\TableCCsB.baq")
                End If
                Return True
            Else
                Return False
            End If

        Catch ex As Exception

            Return False
        End Try

    End Function

    Private Function SaveNewTables() As Boolean

        Try


            ' OpenMode.Output overwrites any earlier file. Each line is "g1", a tab and the
            ' caption, the format Start_New_TablaA reads back, including the dash-separated image
            ' name.
            FileOpen(1, RGlobaL & Empfolder & "Data\TableCCs.baq", OpenMode.Output)
            For c = 1 To NbotonesA
                PrintLine(1, "g1" & vbTab & BotonA(c).Text)
            Next
            ' File 1 must be closed here because SaveNewTableB opens the same file number.
            FileClose(1)
            ' SaveNewTableB reports its own errors through Errores_locales. Its result is not
            ' used, so this function's return value reflects table A only.
            SaveNewTableB()
            Return True
        Catch ex As Exception

            Errores_locales(Err.Number, ex.Message, "Guardando Table panel ")
            Return False
        Finally
            FileClose(1)
        End Try


    End Function

    Private Function SaveNewTableB() As Boolean


        Try


            ' Writes one "g2" line per button from 1 to NbotonesB, matching what Start_New_TablaB
            ' expects.
            FileOpen(1, RGlobaL & Empfolder & "Data\TableCCsB.baq", OpenMode.Output)
            For c = 1 To NbotonesB
                PrintLine(1, "g2" & vbTab & BotonB(c).Text)
            Next
            FileClose(1)
            Return True

        Catch ex As Exception

            Errores_locales(Err.Number, ex.Message, "Guardando Table panel B")
            Return False
        Finally
            FileClose(1)
        End Try


    End Function

#End Region

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' These texts are set again on every tick, so each step of the animation shows the added
        ' notice until the final step replaces it.
        lbladd.Text = "Producto Agregado Satisfactoriamente"
        If btntabla.Text = "OTable" Then Htabla.lblerror.Text = "Producto Agregado Satisfactoriamente"
        ' Htabla and BuscaFacil are mirrored only while the button texts mark them as open
        ' ("OTable", "ODepart").
        If btndeparta.Text = "ODepart" Then BuscaFacil.lbladd.Text = "Agregado (+)"

        ' Each tick moves one step, LightGray, Red, Black, Blue, Green, then back to LightGray.
        ' Starting from LightGray, the fifth tick restores the prompt and stops the timer. Any
        ' other back colour matches no case, so only the texts at the top are applied.
        Select Case lbladd.BackColor
            Case Color.LightGray
                lbladd.ForeColor = Color.White
                lbladd.BackColor = Color.Red
                If btntabla.Text = "OTable" Then Htabla.lblerror.BackColor = Color.Red
                If btndeparta.Text = "ODepart" Then BuscaFacil.lbladd.BackColor = Color.Red
            Case Color.Red
                lbladd.BackColor = Color.Black
                If btntabla.Text = "OTable" Then Htabla.lblerror.BackColor = Color.Black
                If btndeparta.Text = "ODepart" Then BuscaFacil.lbladd.BackColor = Color.Black
            Case Color.Black
                lbladd.BackColor = Color.Blue
                If btntabla.Text = "OTable" Then Htabla.lblerror.BackColor = Color.Blue
                If btndeparta.Text = "ODepart" Then BuscaFacil.lbladd.BackColor = Color.Blue
            Case Color.Blue
                lbladd.BackColor = Color.Green
                If btntabla.Text = "OTable" Then Htabla.lblerror.BackColor = Color.Green
                If btndeparta.Text = "ODepart" Then BuscaFacil.lbladd.BackColor = Color.Green

            Case Color.Green
                lbladd.BackColor = Color.LightGray
                lbladd.ForeColor = Color.Navy
                lbladd.Text = "Escriba el Código y Presione Intro"
                If btntabla.Text = "OTable" Then
                    Htabla.lblerror.Text = "Seleccione el Producto a Agregar"
                    Htabla.lblerror.BackColor = Color.DimGray
                End If
                If btndeparta.Text = "ODepart" Then
                    BuscaFacil.lbladd.Text = ""
                    BuscaFacil.lbladd.BackColor = Color.DimGray
                End If
                ' Disabling the timer ends the cycle. Restarting the notice needs Timer1
                ' re-enabled with lbladd in one of the cycled colours.
                Timer1.Enabled = False
        End Select
    End Sub

    Private Sub ReservarLugarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReservarLugarToolStripMenuItem.Click


        If inEdit = True Then Exit Sub
        ' Quick and delivery sales have no place to reserve.
        If lbltipo.Text = "Rapida" Or lbltipo.Text = "Delivery" Then
            Exit Sub
        End If


        ' Both the sale total and lbllaotra must be zero before a place can be reserved.
        If CDbl(lbltotalVenta.Text) > 0 Or CDbl(lbllaotra.Text) > 0 Then
            MsgBox("¡No puede Reservar este Lugar mientras exista una Venta en proceso!", MsgBoxStyle.Exclamation, "Existe una venta")
            Exit Sub
        End If
        ' Areservar is set before closing, so whatever reads it after the form is gone sees the
        ' reservation request.
        Areservar = 1
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Every keypad button sends one character here. "&lt;" clears, "@" confirms, and anything else
    ''' is appended. elan picks the target: 0 is the search box, 1 is the price box, and any other
    ''' value is the quantity box.
    ''' </summary>
    Public Sub peticion(ByVal lu As Char)
        If elan = 0 Then
            If lu = "<" Then
                txtsearch.Text = ""
            ElseIf lu = "@" Then
                If txtsearch.Text = "" Then Exit Sub
                ' Apostrophes become dashes before the search runs.
                txtsearch.Text = Replace(txtsearch.Text, "'", "-")
                BuscaporinVentas(txtsearch.Text)
                ' A non-empty lblfind after the search means a product was found, so focus moves
                ' on to the quantity.
                If lblfind.Text <> vbNullString Then
                    txtcant.Focus()
                    Exit Sub
                End If
            Else
                If lu = "." Then lu = Nothing
                txtsearch.Text = txtsearch.Text & lu
            End If
        ElseIf elan = 1 Then
            ' The price is touched only when the combo is enabled, and its text changes only while
            ' editandoPrecio is True. Confirming still moves focus to the quantity.
            If cmbprecio.Enabled = True Then

                ' The whole price text is selected on every key press.
                cmbprecio.SelectionStart = 0
                cmbprecio.SelectionLength = Len(cmbprecio.Text)
                If lu = "<" Then
                    If editandoPrecio = True Then cmbprecio.Text = ""
                ElseIf lu = "@" Then
                    If editandoPrecio = True Then
                        If IsNumeric(cmbprecio.Text) = False Then
                            ' On confirm, a non-numeric price becomes 0.
                            cmbprecio.Text = 0
                        End If
                    End If
                    txtcant.Focus()
                Else
                    If editandoPrecio = True Then cmbprecio.Text = cmbprecio.Text & lu

                End If
            End If
        Else
            If lu = "<" Then
                txtcant.Text = ""
            ElseIf lu = "@" Then
                ' Confirming an empty quantity uses 1 before EmuleTxtCant runs.
                If txtcant.Text = "" Then txtcant.Text = 1
                EmuleTxtCant()

            ElseIf lblfindtipo.Text = "UNI" And lu = "." Then
                txtcant.Text = txtcant.Text
            Else
                txtcant.Text = txtcant.Text & lu
            End If
        End If

    End Sub

#Region "Botones Calculadora"
    ''' <summary>
    ''' Button37 confirms ("@"), Button36 clears ("&lt;"), Button35 sends a comma, and the remaining
    ''' buttons send the digits 0 to 9.
    ''' </summary>
    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click
        peticion("@")
    End Sub

    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click
        peticion(",")
    End Sub

    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        peticion("<")
    End Sub

    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        peticion("0")
    End Sub

    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        peticion("1")
    End Sub

    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        peticion("2")
    End Sub

    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        peticion("3")
    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        peticion("4")
    End Sub

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        peticion("5")
    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        peticion("6")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        peticion("7")
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        peticion("8")
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        peticion("9")
    End Sub

    Private Sub ventas_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focus goes to the search box so typing or scanning starts there.
        txtsearch.Focus()
    End Sub

    Private Sub FacturarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FacturarToolStripMenuItem.Click

        If inEdit = True Then Exit Sub
        ' A delivery already billed stays locked until the delivery is confirmed.
        If Isdelivery = True Then
            MsgBox("¡Ya fue Facturado,  Existe un Bloqueo hasta que se confirme la entrega del despacho!", MsgBoxStyle.Exclamation, "Esperando Confirmación de Entrega")
            Exit Sub
        End If


        ' Both a positive total and at least one row in dbcuenta are required.
        If CDbl(lbltotalVenta.Text) <= 0 Then
            MsgBox("¡No hay nada que facturar!", MsgBoxStyle.Exclamation, "Factura Vacia")
            Exit Sub
        End If
        If dbcuenta.RowCount = 0 Then
            MsgBox("¡No hay nada que facturar!", MsgBoxStyle.Exclamation, "Factura Vacia")
            Exit Sub
        End If

        If Pfiscal = True Then
            'chequear si la impresora de hoy es la Fiscal

            If Microsoft.VisualBasic.Left(ImpFact.ToString, 16) <> "Impresora Fiscal" Then
                MsgBox("¡No se ha detectado la Impresora Fiscal!", MsgBoxStyle.Critical, "Impresora Fiscal")
                Exit Sub
            End If
            ' PFNerror is cleared before the printer calls, and it is checked after the date
            ' comparison, so a failed date match exits first.
            PFNerror = False

            Dim manda As New fiscales
            manda.Get_FuncionesPF(ImpFact.ToString, 0)
            If manda.Get_fechayhoraPF(ImpFact.ToString) = False Then
                MsgBox("¡No coinciden las fecha de la impresora y del día actual!", MsgBoxStyle.Exclamation, "Datos incorrectos")
                Exit Sub
            End If


            If PFNerror = True Then
                MsgBox("No hay comunicación con la Impresora", MsgBoxStyle.Critical, "Impresora Fiscal")
                Exit Sub
            End If

            ' An amount that may exceed the printer's limits only triggers a warning; billing goes
            ' on.
            If Comprobar_MaxMoneyinFiscal() = True Then
                MsgBox("¡Es posible que hayan limitaciones en con los Valores maximos en " & Mone.ToString & " de la Impresora Fiscal, tome esto en cuenta antes de continuar!", MsgBoxStyle.Exclamation, "Posibles valores excedidos en Equipo fiscal")
            End If


        End If
        ' The customer display shows the total with two decimals, so 1234.5 appears as "1234.50"
        ' after the currency name.
        DisplayLCD("Total a Pagar ", Mone.ToString & " " & Format(CDbl(lbltotalVenta.Text), "0.00"))
        If visorisopen <> 0 Then
            Publicidad.DisplayII(0, lbltipo.Text & " " & lbltable.Text, "Cuenta: " & lblcuenta.Text, lbltotalVenta.Text, "PREPARANDOSE PARA FACTURAR ", lbltotalarticulos.Text)
        End If

        Pagos.lblsub.Text = lblsub.Text
        If PredefinirPagosMultiplesToolStripMenuItem.CheckState = CheckState.Checked Then
            Pagos.rbmultiple.Checked = True
        Else
            Pagos.rbexacto.Checked = True
        End If

        Pagos.lblprd.Text = lblprd.Text
        Pagos.lbldesc1.Text = lbldesc1.Text
        Pagos.lblrper.Text = lblporser.Text
        Pagos.lblrecar.Text = lblserv1.Text
        Pagos.lblpropina.Text = My_Formati(CDbl(lblpropinaV.Text), decTot, 1)
        Pagos.lblavanceEf.Text = My_Formati(CDbl(lblretiroefec.Text), decTot, 1)
        ' The amount to pay adds the cash advance and the tip to the sale total. For example, 100
        ' + 20 + 5 gives 125, formatted with decTot decimals.
        Pagos.lblfinal.Text = My_Formati(CDbl(lbltotalVenta.Text) + CDbl(lblretiroefec.Text) + CDbl(lblpropinaV.Text), decTot, 1)

        ' Non-taxpayers are shown as exonerated with a rate of 0. Otherwise the rate comes from
        ' lbldescribeiva.Tag.
        If IsContribuyente = False Then
            Pagos.Label2.Text = IVApais.ToString & " Exonerado"
            Pagos.lblpiva.Text = 0
        Else
            Pagos.Label2.Text = IVApais.ToString & " %"
            Pagos.lblpiva.Text = lbldescribeiva.Tag
        End If

        Pagos.lbliva.Text = lblIva1.Text
        Pagos.Label8.Text = OtrImpuesto.ToString & " %"
        Pagos.lblotriva.Text = Format(CDbl(Iva4), "0.00")
        Pagos.lbliva4.Text = lblotroimp.Text

        ' Pagos.Tag is replaced only when lblmesname carries a tag, so otherwise it keeps its
        ' earlier value.
        If lblmesname.Tag <> Nothing Then
            Pagos.Tag = lblmesname.Tag
        End If
        ' The dialog is modal, so this handler returns only after Pagos closes.
        Pagos.ShowDialog()


    End Sub


#End Region

End Class
