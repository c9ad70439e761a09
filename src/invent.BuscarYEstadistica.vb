' Looks up products by code for the inventory form and fills the statistics panel with average
' costs derived from the totals already shown in its labels. Pressing Enter in the search box
' passes the cleaned code to FindProduct. FindProduct uses the shared connection, command, adapter
' and data table to query productos. When no row matches, it offers to create the product. When a
' row is found, it loads the product and then its picture, department and supplier names.
' IEstadistica always zeroes the statistic labels and computes averages only when asked.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Drawing.Image
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Partial Public Class invent
    Inherits System.Windows.Forms.Form

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Searches are ignored while cmdsalvar is enabled. Only Enter (character 13) starts one, after
    ''' apostrophes are removed from the box itself and the text is trimmed.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress
        If cmdsalvar.Enabled Then
            Exit Sub
        End If
        If e.KeyChar = Chr(13) Then
            txtsearch.Text = Replace(txtsearch.Text, "'", "")
            FindProduct(Trim(txtsearch.Text))
        End If
    End Sub
    ''' <summary>
    ''' With False the labels are only zeroed. With True each average is a cost divided by a
    ''' quantity, and it is set only when both texts are numeric and the cost is above zero. For
    ''' example, a cost of 150 over 10 units gives 15, formatted with decTot decimals.
    ''' </summary>
    Private Sub IEstadistica(ByVal replyd As Boolean)
        lblprominvinicia.Text = (0)
        lblpromentradas.Text = (0)

        lblcostorealvendido.Text = (0)
        lblprosalida.Text = (0)
        lblproajusta.Text = (0)
        lblpromproduce.Text = (0)
        lblpromingproduce.Text = (0)
        lblpromcostcomp.Text = (0)
        lblcantcomp.Text = (0)


        If replyd = False Then Exit Sub


        Try
            If IsNumeric(lblcostoinicial.Text) And IsNumeric(lblinventinicial.Text) Then
                If CDbl(lblcostoinicial.Text) > 0 Then lblprominvinicia.Text = My_Formati(CDbl(lblcostoinicial.Text) / CDbl(lblinventinicial.Text), decTot, 1)
            End If


            If IsNumeric(lblcostoentradas.Text) And IsNumeric(lblentradas.Text) Then
                If CDbl(lblcostoentradas.Text) > 0 Then lblpromentradas.Text = My_Formati(CDbl(lblcostoentradas.Text) / CDbl(lblentradas.Text), decTot, 1)
            End If
            If IsNumeric(lblcostoingproduce.Text) And IsNumeric(lblcantingproduce.Text) Then
                If CDbl(lblcostoingproduce.Text) > 0 Then lblpromingproduce.Text = My_Formati(CDbl(lblcostoingproduce.Text) / CDbl(lblcantingproduce.Text), decTot, 1)
            End If

            ' The purchased quantity is entries minus units entered from production, so 30 entries
            ' with 10 from production gives 20. Its cost multiplies by the entry average computed
            ' just above, so this step must come after it. A non-numeric entry label makes CDbl
            ' throw, and the Catch restores zeros.
            lblcantcomp.Text = CDbl(lblentradas.Text) - CDbl(lblcantingproduce.Text) '//Ing comp.
            lblcostcomp.Text = My_Formati(CDbl(lblcantcomp.Text) * CDbl(lblpromentradas.Text), decTot, 1)  '//Ing comp.
            If IsNumeric(lblcostcomp.Text) And IsNumeric(lblcantcomp.Text) Then
                If CDbl(lblcostcomp.Text) > 0 Then lblpromcostcomp.Text = My_Formati(CDbl(lblcostcomp.Text) / CDbl(lblcantcomp.Text), decTot, 1)
            End If


            If IsNumeric(lblcostosalidas.Text) And IsNumeric(lblsalidas.Text) Then
                If CDbl(lblcostosalidas.Text) > 0 Then lblprosalida.Text = My_Formati(CDbl(lblcostosalidas.Text) / CDbl(lblsalidas.Text), decTot, 1)

            End If

            ' This is a product rather than an average: the weighted cost times the units out, so
            ' 12.5 per unit and 4 units give 50. Both values must be above zero.
            If IsNumeric(lblcostoponderado.Text) And IsNumeric(lblsalidas.Text) Then
                If CDbl(lblcostoponderado.Text) > 0 And CDbl(lblsalidas.Text) > 0 Then lblcostorealvendido.Text = My_Formati(CDbl(lblcostoponderado.Text) * CDbl(lblsalidas.Text), decTot, 1)
            End If


            If IsNumeric(lblcostoajustado.Text) And IsNumeric(lblajustado.Text) Then
                If CDbl(lblcostoajustado.Text) > 0 Then lblproajusta.Text = My_Formati(CDbl(lblcostoajustado.Text) / CDbl(lblajustado.Text), decTot, 1)
            End If

            If IsNumeric(lblcostoproduce.Text) And IsNumeric(lblcantproduce.Text) Then
                If CDbl(lblcostoproduce.Text) > 0 Then lblpromproduce.Text = My_Formati(CDbl(lblcostoproduce.Text) / CDbl(lblcantproduce.Text), decTot, 1)
            End If

            ' The note's text and colour depend on whether yesIva says prices include taxes.
            If Not yesIva Then
                Label44.Text = "¡Impuestos No Incluidos en el Precio de Venta!"
                Label44.ForeColor = Color.Black
            Else
                Label44.Text = "¡Impuestos Incluidos en el Precio de Venta!"
                Label44.ForeColor = Color.Red
            End If
        Catch ex As Exception
            ' Any conversion failure leaves the averages at zero rather than partly filled.
            lblprominvinicia.Text = (0)
            lblpromentradas.Text = (0)

            lblcostorealvendido.Text = (0)
            lblprosalida.Text = (0)
            lblproajusta.Text = (0)
            lblpromproduce.Text = (0)
            lblpromingproduce.Text = (0)
            lblpromcostcomp.Text = (0)
            lblcantcomp.Text = (0)
        End Try

    End Sub
    ''' <summary>
    ''' An empty code does nothing, and "SERVICIO" in any letter case is refused. Esnuevo is reset
    ''' to 0 before connecting, and if the connection fails the method returns silently.
    ''' </summary>
    Public Sub FindProduct(ByVal bfind As String)
        If bfind = "" Then Exit Sub
        bfind = Replace(bfind, "'", "")
        If UCase(bfind) = "SERVICIO" Then
            MsgBox("¡No se puede crear un producto con este codigo!", MsgBoxStyle.Exclamation, "Código prohibido")
            Exit Sub
        End If


        Esnuevo = 0
        Dim Ressultadojoya As String
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Exit Sub
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select * FROM productos where pcode = @pcode "
        ' myCommand is shared, so parameters left from an earlier use are cleared before the code
        ' is bound.
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@pcode", bfind)
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            If myData.Rows.Count = 0 Then
                ' The connection is closed before the question box, so it is not held open while
                ' the user answers.
                CN_Close(CoN)
                Ressultadojoya = MsgBox("¡El Código " & bfind.ToUpper & ", solicitado no existe!" & vbNewLine & _
                                     "¿Desea crear este producto?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Crear Producto")
                If Ressultadojoya = vbYes Then
                    'valida si lo que envio no contiene caracteres especiales
                    If FindInvalidCharacters(bfind) > 0 Then
                        MsgBox("No estan Permitidos los Siguientes Caracteres especiales /\*""¿?:<>|", MsgBoxStyle.Exclamation, "Código Incorrecto")
                        txtsearch.Focus()
                        Exit Sub
                    End If

                    ' A new product gets the unit UNI and whatever DevTipoProdSTR and
                    ' DevMonedaPVPSTR return for 0. Both pictures are cleared, and the first tab
                    ' opens with the description box focused.
                    crearFromCompras(bfind.ToUpper)
                    cmbuni.Text = "UNI"
                    cmbtipoA.Text = DevTipoProdSTR(0)
                    cmbmonedappal.Text = DevMonedaPVPSTR(0)

                    pcategory.Image = Nothing
                    pbpicture.Image = Nothing
                    llamalistaSTR()
                    Me.TabControl1.SelectTab(0)
                    Me.txtdescribe.Focus()
                Else
                    ' Declining clears both the search box and the code box.
                    txtsearch.Text = ""
                    txtcode.Text = ""
                End If

            Else

                ' The found row is loaded by calling mi_carga twice, first with False and then
                ' with True.
                mi_carga(False)
                mi_carga(True)
                '-----------------------------------------------------
                ' Llenamos el PictureBox con la imagen
                '-----------------------------------------------------
                Try
                    ' The picture is the .jpg named after the loaded code in the Data folder. If
                    ' loading it fails, the box is left empty.
                    pbpicture.Image = Returnimage(txtcode.Text, RGlobaL & Empfolder & "Data\", ".jpg")
                Catch ex As Exception
                    pbpicture.Image = Nothing
                End Try


                CN_Close(CoN)

                ' Ids of zero or non-numeric text skip the name lookup. ToshelAll is called with 0
                ' for departments and 3 for suppliers, and an empty result keeps the current text.
                If Val(txtiddep.Text) > 0 Then
                    Ressultadojoya = ToshelAll(Val(txtiddep.Text), 0)
                    If Not Ressultadojoya = vbNullString Then
                        txtdepartamento.Text = Ressultadojoya
                    End If
                    pcategory.Image = Returnimage(txtiddep.Text, RGlobaL & Empfolder & "RCust\" & "Icount" & "\dep", ".jpg")
                End If


                If Val(txtidprovee.Text) > 0 Then
                    Ressultadojoya = ToshelAll(Val(txtidprovee.Text), 3)
                    If Not Ressultadojoya = vbNullString Then
                        txtprovee.Text = Ressultadojoya
                    End If
                End If

            End If
        Catch ex As Exception
            ' Any failure in the query or the load closes the connection and shows the error.
            CN_Close(CoN)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

End Class
