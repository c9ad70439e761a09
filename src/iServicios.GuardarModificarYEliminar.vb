' Keeps the service catalogue form for creating, editing, deleting and exporting rows of the
' servicios table. Label-to-code helpers turn combo box choices into the integers stored in scmd
' and sambito. Modify mode clears esnuevo, unlocks the controls and fills empty combos with
' defaults. Save then validates the fields, builds an INSERT or UPDATE text, runs it through
' CrearVarios, stores a pipe-joined snapshot in imagenfiles, offers to copy the change to
' branches, relocks and reloads through FindServicio. While cmdsalvar is enabled the form counts
' as editing, and delete, modify and export do nothing.
Partial Public Class iServicios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps a printer label to its code by exact match: "Impresora A" gives 1 through "Impresora E"
    ''' gives 5. Any other text, including "Sin Impresión" or an empty box, gives 0.
    ''' </summary>
    Public Function DevComandaInt(ByVal cipo As String) As Integer
        If cipo = "Impresora A" Then
            Return 1
        ElseIf cipo = "Impresora B" Then
            Return 2
        ElseIf cipo = "Impresora C" Then
            Return 3
        ElseIf cipo = "Impresora D" Then
            Return 4
        ElseIf cipo = "Impresora E" Then
            Return 5
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Turns a stored sambito code back into the cmbambito label. It is the inverse of
    ''' DevAmbitoInt, so Comercial round-trips as 0 and back, and any unknown code also shows as
    ''' Comercial.
    ''' </summary>
    Public Function DevAmbitoSTR(ByVal cipo As Integer) As String
        If cipo = 1 Then
            Return "Producción"
        ElseIf cipo = 2 Then
            Return "Interno"
        End If
        Return "Comercial"
    End Function

    ''' <summary>
    ''' Matching is exact and case-sensitive, so any text other than the two labels, Comercial
    ''' included, stores 0.
    ''' </summary>
    Public Function DevAmbitoInt(ByVal cipo As String) As Integer
        If cipo = "Producción" Then
            Return 1
        ElseIf cipo = "Interno" Then
            Return 2
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Removes single quotes and doubles backslashes before a value is placed inside a quoted SQL
    ''' literal. For example, O'Ne\il becomes ONe\\il.
    ''' </summary>
    Private Function TextoSQL(ByVal valor As String) As String
        Return Replace(Replace(valor, "'", ""), "\", "\\")
    End Function

    ''' <summary>
    ''' Fills the combo lists. The cmbimpresion order matches the codes in DevComandaInt, and the
    ''' three currency entries are indices 0 to 2 of DevMonedaPVPSTR.
    ''' </summary>
    Private Sub ListarTodas()
        cmbiva.Items.Clear()
        ' Non-contributors are offered EXENTO only. Contributors get IVA1 preselected, and IVA2
        ' and IVA3 appear only when their rate is above zero.
        If IsContribuyente = False Then
            cmbiva.Items.Add("EXENTO")
        Else
            cmbiva.Text = "IVA1"
            cmbiva.Items.Add("IVA1")
            If Iva2 > 0.0 Then cmbiva.Items.Add("IVA2")
            If Iva3 > 0.0 Then cmbiva.Items.Add("IVA3")
            cmbiva.Items.Add("EXENTO")
        End If
        ' Refreshes the displayed rate for whatever text cmbiva holds after the list is rebuilt.
        llenarceldasIva()
        cmbimpresion.Items.Clear()
        cmbimpresion.Items.Add("Impresora A")
        cmbimpresion.Items.Add("Impresora B")
        cmbimpresion.Items.Add("Impresora C")
        cmbimpresion.Items.Add("Impresora D")
        cmbimpresion.Items.Add("Impresora E")
        cmbimpresion.Items.Add("Sin Impresión")
        cmbambito.Items.Clear()
        cmbambito.Items.Add("Producción")
        cmbambito.Items.Add("Interno")
        cmbambito.Items.Add("Comercial")

        '***PVP EN OTRA MONEDA
        cmbmonedappal.Items.Clear()
        cmbmonedappal.Items.Add(DevMonedaPVPSTR(0))
        cmbmonedappal.Items.Add(DevMonedaPVPSTR(1))
        cmbmonedappal.Items.Add(DevMonedaPVPSTR(2))
    End Sub

    ''' <summary>
    ''' Runs before editing so that no combo is left blank. Each combo with text keeps it, and each
    ''' empty one gets its default: EXENTO or IVA1 by contributor status, Sin Impresión, Comercial,
    ''' and currency index 0.
    ''' </summary>
    Private Sub llamalistaSTR()
        cmbiva.Text = cmbiva.Text
        If cmbiva.Text = "" Then
            If IsContribuyente = False Then
                cmbiva.Text = "EXENTO"
            Else : cmbiva.Text = "IVA1"
            End If
        End If
        cmbimpresion.Text = cmbimpresion.Text
        If cmbimpresion.Text = "" Then
            cmbimpresion.Text = "Sin Impresión"
        End If
        cmbambito.Text = cmbambito.Text
        If cmbambito.Text = "" Then
            cmbambito.Text = "Comercial"
        End If
        cmbmonedappal.Text = cmbmonedappal.Text
        If cmbmonedappal.Text = "" Then
            cmbmonedappal.Text = DevMonedaPVPSTR(0)
        End If
    End Sub

    ''' <summary>
    ''' Shows the percentage of the chosen tax in txteiva1. EXENTO or any unknown text shows 0.
    ''' </summary>
    Public Sub llenarceldasIva()
        Dim cadF As Double = 0.0
        If cmbiva.Text = "IVA1" Then
            cadF = Iva1
        ElseIf cmbiva.Text = "IVA2" Then
            cadF = Iva2
        ElseIf cmbiva.Text = "IVA3" Then
            cadF = Iva3
        Else : cadF = 0.0
        End If
        txteiva1.Text = cadF
    End Sub

    ''' <summary>
    ''' Passing True (or 1) makes the price and description boxes read-only and disables saving,
    ''' cancelling and the combos. Passing False does the reverse. txtpr1 and txtpr2 are only
    ''' switched to read-only here and are never unlocked by this method.
    ''' </summary>
    Private Sub Inv_bloqCotroles(ByVal falsep As Boolean, Optional ByVal nuevosC As Integer = 0)
        txtdescribe.ReadOnly = falsep
        txtdepartamento.ReadOnly = falsep
        txtcostfact.ReadOnly = falsep
        txtprcosto1.ReadOnly = falsep
        txtprcosto2.ReadOnly = falsep
        txtprecio1.ReadOnly = falsep
        txtprecio2.ReadOnly = falsep
        If falsep Then
            txtpr1.ReadOnly = falsep
            txtpr2.ReadOnly = falsep
            ' The flag is reused inverted, so each Enabled and Visible setting below is the
            ' opposite of the ReadOnly setting above. For example, Inv_bloqCotroles(1) leaves the
            ' boxes read-only and the save button disabled.
            falsep = 0
        Else : falsep = 1
        End If
        cmbimpresion.Enabled = falsep
        cmbambito.Enabled = falsep
        cmdsalvar.Enabled = falsep
        GuardarToolStripMenuItem.Enabled = falsep
        CancelarToolStripMenuItem.Enabled = falsep
        cmdcancel.Enabled = falsep
        cmbiva.Enabled = falsep
        DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Enabled = falsep
        lnldicelo.Visible = falsep
    End Sub

    Private Sub iServicios_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        txtsearch.Focus()
    End Sub

    ''' <summary>
    ''' Routes the button through the menu item so both run one save handler.
    ''' </summary>
    Private Sub cmdsalvar_Click(sender As System.Object, e As System.EventArgs) Handles cmdsalvar.Click
        GuardarToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Checks run in order, and the first failure shows its message and ends the save: code,
    ''' description, tax, first price, then the other prices and costs.
    ''' </summary>
    Private Sub GuardarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GuardarToolStripMenuItem.Click
        Dim errG As String
        Dim resp As Short  '*para mensaje dialogo resp si
        Dim cadenaesta As String, respA As Short 'Para mensaje si/no

        If txtcode.Text = "" Then : MsgBox("¡Falta el codigo del Servicio a crear!", vbExclamation, "Error en campo")
        ElseIf txtdescribe.Text = "" Then : MsgBox("¡Falta la Descripción del Servicio a crear!", vbExclamation, "Error en campo") : txtdescribe.Focus()
        Else
            ' The quotes are stripped in the box itself, so the code shown afterwards matches the
            ' one used in INSERT, WHERE and FindServicio.
            txtcode.Text = Replace(txtcode.Text, "'", "")
            If cmbiva.Text = "" Then : MsgBox("¡Debe especificar el Impuesto de este Servicio!", vbExclamation, "Error en campo") : cmbiva.Focus()
            ElseIf Not IsNumeric(txtprecio1.Text) Then : MsgBox("¡Debe especificar Precio de venta válido!", vbExclamation, "Error en campo") : txtprecio1.Focus()
            ElseIf Not (IsNumeric(txtprecio2.Text) And IsNumeric(txtcostfact.Text) And IsNumeric(txtprcosto1.Text) And IsNumeric(txtprcosto2.Text)) Then : MsgBox("¡Debe especificar Precios y Costos válidos!", vbExclamation, "Error en campo")
            Else
                If txtdepartamento.Text = "" Then txtdepartamento.Text = "SERVICIO"
                If cmbimpresion.Text = "" Then cmbimpresion.Text = DevComandaSTR(0)

                ' A non-numeric total cost is stored as 0, so the CDbl calls below receive a
                ' number.
                If Not IsNumeric(lblelcostofull.Text) Then lblelcostofull.Text = 0
                If esnuevo = 1 Then '***esnuevo = 1
                    ' Each number goes through CDbl and then has its commas replaced by dots, so
                    ' the SQL gets a dot decimal under any culture; for example, 12,5 becomes
                    ' 12.5. The unit is fixed to UNI, and the last four counter columns start at
                    ' 0.
                    cadenaesta = "INSERT INTO servicios(scode,sdescribe,sdepartamento,scosto,scostoreal,sgastos,sdesc1,sventa1,sporc1,sventa2,sporc2,smedida,siva,scmd,sambito,ssalidasx,stotalsalidas,stotalsalidas2,shoy,stotalhoy,sehoy,setotalhoy) VALUES('" & TextoSQL(txtcode.Text) & "','" & TextoSQL(txtdescribe.Text) & "','" & TextoSQL(txtdepartamento.Text.ToUpper()) & "'," & Replace(CDbl(lblelcostofull.Text), ",", ".") & "," & Replace(CDbl(txtcostfact.Text), ",", ".") & "," & Replace(CDbl(txtprcosto1.Text), ",", ".") & "," & Replace(CDbl(txtprcosto2.Text), ",", ".") & "," & Replace(CDbl(txtprecio1.Text), ",", ".") & "," & Replace(CDbl(txtpr1.Text), ",", ".") & "," & Replace(CDbl(txtprecio2.Text), ",", ".") & "," & Replace(CDbl(txtpr2.Text), ",", ".") & ",'UNI','" & TextoSQL(cmbiva.Text) & "'," & DevComandaInt(cmbimpresion.Text) & "," & DevAmbitoInt(cmbambito.Text) & "," & Replace(CDbl(txtsalidas.Text), ",", ".") & "," & Replace(CDbl(txtcostosalidas.Text), ",", ".") & "," & Replace(CDbl(txtcostorealvendido.Text), ",", ".") & ",0,0,0,0);"
                    If CrearVarios(cadenaesta) Then
                        Inv_bloqCotroles(1)
                        toton = 0
                        imagenfiles.Length = 0
                        ' imagenfiles is emptied and refilled with nine saved values in a fixed
                        ' order, joined by pipes.
                        imagenfiles.Append(txtdescribe.Text & "|" & lblelcostofull.Text & "|" & txtprecio1.Text & "|" & txtpr1.Text & "|" & txtprecio2.Text & "|" & txtpr2.Text & "|" & cmbiva.Text & "|" & cmbimpresion.Text & "|" & cmbambito.Text)
                        ' In branch mode the user is asked whether to copy the insert, using
                        ' operation 3 with the same SQL text. The success message appears only
                        ' outside branch mode.
                        If SucurRed = True Then '*****ENTORNO DE SUCURSALES
                            resp = MsgBox("¿Desea crear este Servicio en las sucursales vinculadas?", vbYesNo + vbQuestion, "Crear Servicio en Sucursales")
                            If resp = vbYes Then EntornoSucursalPrepara(3, txtcode.Text, cadenaesta, 0, False)
                        Else : MsgBox("Nuevo Servicio (" & txtcode.Text & ") Creado Satisfactoriamente", vbInformation, "Servicio Nuevo")
                        End If
                        Inv_bloqCotroles(1)
                        toton = 0
                        ' Reloads the saved record so the form shows what the table now holds.
                        FindServicio(txtcode.Text) '**verificar si es servicio
                    Else
                        MsgBox("¡Imposible guardar este Servicio! " & vbNewLine & "Verificar datos", vbExclamation, "Error general - verificar datos") : Exit Sub
                    End If
                Else '***Editando
                    ' The row is found by scode, and the code itself is never changed. The sales
                    ' counter columns set on insert are left as they are.
                    cadenaesta = "UPDATE servicios SET sdescribe ='" & TextoSQL(txtdescribe.Text) & "',sdepartamento ='" & TextoSQL(txtdepartamento.Text.ToUpper()) & "',scosto =" & Replace(CDbl(lblelcostofull.Text), ",", ".") & ",scostoreal =" & Replace(CDbl(txtcostfact.Text), ",", ".") & ",sgastos =" & Replace(CDbl(txtprcosto1.Text), ",", ".") & ",sdesc1 =" & Replace(CDbl(txtprcosto2.Text), ",", ".") & ",sventa1 =" & Replace(CDbl(txtprecio1.Text), ",", ".") & ",sporc1 =" & Replace(CDbl(txtpr1.Text), ",", ".") & ",sventa2 =" & Replace(CDbl(txtprecio2.Text), ",", ".") & ",sporc2 =" & Replace(CDbl(txtpr2.Text), ",", ".") & ",smedida='UNI',siva='" & TextoSQL(cmbiva.Text) & "',scmd=" & DevComandaInt(cmbimpresion.Text) & ",sambito=" & DevAmbitoInt(cmbambito.Text) & " WHERE scode ='" & TextoSQL(txtcode.Text) & "';"
                    If CrearVarios(cadenaesta) Then
                        MsgBox("Servicio (" & txtcode.Text & ") Modificado Satisfactoriamente", vbInformation, "Servicio Guardado")
                        imagenfiles.Length = 0
                        imagenfiles.Append(txtdescribe.Text & "|" & lblelcostofull.Text & "|" & txtprecio1.Text & "|" & txtpr1.Text & "|" & txtprecio2.Text & "|" & txtpr2.Text & "|" & cmbiva.Text & "|" & cmbimpresion.Text & "|" & cmbambito.Text)
                        If SucurRed = True Then '*****ENTORNO DE SUCURSALES
                            resp = MsgBox("¿Desea Modificar este Servicio en las sucursales vinculadas?", vbYesNo + vbQuestion, "Modificar Producto en Sucursales")
                            ' Branch copy of the update uses operation 4.
                            If resp = vbYes Then EntornoSucursalPrepara(4, txtcode.Text, cadenaesta, 0, False)
                        End If
                        Inv_bloqCotroles(1)
                        toton = 0
                        FindServicio(txtcode.Text) '**verificar si es servicio
                        ' When RevisarinComb reports compounds for this code, the warning ends the
                        ' handler before the search controls below are re-enabled.
                        If RevisarinComb(txtcode.Text, "=4") Then
                            MsgBox("Este Servicio Aparece en varios Compuestos debe Abrirlos y Editarlos", vbInformation, "Control de Compuestos") : Exit Sub
                        End If
                    Else
                        MsgBox("¡Imposible guardar este Servicio! " & vbNewLine & "Verificar datos", vbExclamation, "Error general - verificar datos") : Exit Sub
                    End If
                End If
                ' Reached only after a successful save. Failure paths exit earlier, so the search
                ' box stays as it was.
                Button1.Enabled = 1
                txtsearch.Enabled = 1
                txtsearch.Clear()
                txtsearch.Focus()
            End If
        End If
    End Sub

    Private Sub cmdcancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdcancel.Click
        CancelarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        BuscarPorListadoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub BuscarPorListadoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BuscarPorListadoToolStripMenuItem.Click
        ' Label and caption are set before Show so the list window opens in service mode.
        ListadoServicios.lblllamada.Text = "Productos de Servicio"
        ListadoServicios.Text = "Lista de Servicios"
        ListadoServicios.Show()
    End Sub

    Private Sub txtdescribe_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdescribe.KeyPress
        ' Enter moves from description to department.
        If e.KeyChar = Chr(13) Then
            txtdepartamento.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Recomputes both sale prices from the total cost and each margin percentage through
    ''' DevPrecioVal with "+". Each price is updated only when its percentage and the cost are
    ''' numeric.
    ''' </summary>
    Private Sub calculototal()
        If IsNumeric(txtpr1.Text) And IsNumeric(lblelcostofull.Text) Then
            txtprecio1.Text = DevPrecioVal(CDbl(lblelcostofull.Text), CDbl(txtpr1.Text), "+"c)
        End If
        If IsNumeric(txtpr2.Text) And (IsNumeric(lblelcostofull.Text)) Then
            txtprecio2.Text = DevPrecioVal(CDbl(lblelcostofull.Text), CDbl(txtpr2.Text), "+"c)
        End If
    End Sub

    Private Sub EliminarProductoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EliminarProductoToolStripMenuItem.Click
        ' The empty branch does nothing while editing, and without a loaded code the handler
        ' leaves.
        If cmdsalvar.Enabled = True Then
        ElseIf txtcode.Text = "" Then : Exit Sub
        Else
            Dim cadenaeliminar As String
            cadenaeliminar = MsgBox("¿Desea Eliminar este Servicio?" & vbNewLine & "#" & txtcode.Text & ", " & Microsoft.VisualBasic.Left(txtdescribe.Text, 30) & "...", vbQuestion + vbYesNo, "Eliminar producto") : If cadenaeliminar = vbNo Then : Exit Sub : End If
            ' Cleared first so that only a True set during Seguro(45, ...) lets the delete run.
            HRespA = False
            Seguro(45, "Servicio a eliminar, Cod; (" & txtcode.Text & " " & txtdescribe.Text & ")")
            If HRespA Then
                If CrearVarios("DELETE FROM servicios where scode ='" & TextoSQL(txtcode.Text) & "'") Then
                    ' After a successful delete, mi_carga(False) runs before the message.
                    mi_carga(False) : MsgBox("¡Servicio Eliminado Satisfactoriamente!", vbInformation, "Servicio Eliminado")
                Else : MsgBox("¡Petición no realizada!", vbInformation, "Error al Eliminar")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enters edit mode for the loaded service. esnuevo = 0 makes the next save run the UPDATE
    ''' branch.
    ''' </summary>
    Private Sub ModificarYAgregarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ModificarYAgregarToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then
        ElseIf txtcode.Text = "" Then : Exit Sub
        Else
            toton = True : esnuevo = 0
            cmdsalvar.Enabled = True : Inv_bloqCotroles(0)
            ' The currency combo stays disabled unless PvpEnOtraMOneda is on.
            If Not PvpEnOtraMOneda Then : cmbmonedappal.Enabled = False
            End If
            llamalistaSTR()
            txtdescribe.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Export works only outside edit mode. Any exception from the dialog or from ExportarReporteSS
    ''' shows as a message instead of escaping the handler.
    ''' </summary>
    Private Sub ExportarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExportarToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then
        Else
            Dim rutadearchivo As New System.Windows.Forms.SaveFileDialog
            rutadearchivo.Title = "Exportar Listado de Servicios "
            rutadearchivo.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
            Try
                If rutadearchivo.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ExportarReporteSS(rutadearchivo.FileName)
                End If
            Catch ex As Exception
                MsgBox("¡No se pudo exportar el listado! " & vbNewLine & ex.Message, vbExclamation, "Error al Exportar")
            End Try
        End If
    End Sub

End Class
