' Part of the services form that exports the services table to a tab-separated text file and
' handles the menu and toolbar actions for a service record: changing its code, copying data from
' a previous record into a new one, and switching between editing margin percentages and editing
' sale prices. It also keeps the cost figures current as the user types. On the cost boxes,
' KeyPress handlers filter keys and normalise the decimal separator. TextChanged handlers act only
' while their box has focus; they rewrite the text through Reemplazardecimales and call
' calcularElCosto, which derives the two surcharge amounts and the total cost and then calls
' CalculoPreciosVenta. Most handlers read cmdsalvar.Enabled as the edit-mode flag: actions that
' rename, reload or list records exit while it is enabled, and the percentage toggle requires it.
' Form-level state shared across calls includes esnuevo, imagenfiles, the CoN connection and
' myCommand/myAdapter/myData.
Imports MySql.Data.MySqlClient
Imports System.IO 'importamos el espacio de nombres
Imports System.Data.Odbc
Imports System.Text
Partial Public Class iServicios
    Inherits System.Windows.Forms.Form

#Region "ReportesInventario"
    ''' <summary>
    ''' Exits silently if ConectaLe fails. Otherwise it loads every service sorted by description
    ''' and writes the company name, its tax ID and a title, then one line per service numbered from
    ''' 1. Price and output columns pass through Reemplazardecimales and text columns are written as
    ''' stored.
    ''' </summary>
    Private Sub ExportarReporteSS(ByVal nfile As String)
        Dim i As Integer
        If ConectaLe(modMaster.Ser_localHost, User_root, Password_root, modMaster.DBGlobal) = False Then Exit Sub
        myData = New DataTable
        myCommand.Connection = CoN
        ' The output header has 16 columns: the row counter followed by these 15 fields in the
        ' same order, so the select list, header and row line must change together.
        myCommand.CommandText = "select scode, sdescribe, sdepartamento, sgarantia, sextras, scosto, sventa1, sventa2, sventa3, sventa4, smedida, siva, ssalidasx, stotalsalidas, stotalsalidas2 FROM servicios Order By sdescribe ASC"
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            If myData.Rows.Count = 0 Then
                MsgBox("¡No existen registros para Exportar")
                CN_Close(CoN)
                Exit Sub
            End If
            ' OpenMode.Output creates nfile or truncates it if it exists. File number 1 is fixed
            ' and is released again in Finally.
            FileOpen(1, nfile, OpenMode.Output)
            PrintLine(1, NombreEmpresa.ToString)
            PrintLine(1, RifEmpresa.ToString)
            PrintLine(1, vbCrLf)
            PrintLine(1, "Listado de Servicios, Exportado desde Sistemas DordaBex Gisin3")
            PrintLine(1, vbCrLf)
            ' Mone is appended to the titles of the last two columns, which come from
            ' stotalsalidas and stotalsalidas2.
            PrintLine(1, "#" & vbTab & "CODIGO" & vbTab & "DESCRIPCION" & vbTab & "DEPARTAMENTO" & vbTab & "GARANTIA" & vbTab & "EXTRAS" & vbTab & "P. COSTO" & vbTab & "PRECIO 1" & vbTab & "PRECIO 2" & vbTab & "PRECIO 3" & vbTab & "PRECIO 4" & vbTab & "MEDIDA" & vbTab & "IVA" & vbTab & "SALIDA" & vbTab & "SALIDA EN " & Mone.ToString & vbTab & "COSTO DE SALIDA " & Mone.ToString)

            For i = 0 To myData.Rows.Count - 1
                ' DataTable column lookup by name ignores case, so "Scode" finds the scode column.
                PrintLine(1, (i + 1) & vbTab & myData.Rows(i).Item("Scode").ToString & vbTab & myData.Rows(i).Item("sdescribe").ToString & vbTab & myData.Rows(i).Item("sdepartamento").ToString & vbTab & myData.Rows(i).Item("sgarantia").ToString & vbTab & myData.Rows(i).Item("sextras").ToString & vbTab & Reemplazardecimales(myData.Rows(i).Item("scosto").ToString) & vbTab & Reemplazardecimales(myData.Rows(i).Item("sventa1").ToString) & vbTab & Reemplazardecimales(myData.Rows(i).Item("sventa2").ToString) & vbTab & Reemplazardecimales(myData.Rows(i).Item("sventa3").ToString) & vbTab & Reemplazardecimales(myData.Rows(i).Item("sventa4").ToString) & vbTab & myData.Rows(i).Item("smedida").ToString & vbTab & myData.Rows(i).Item("siva").ToString & vbTab & Reemplazardecimales(myData.Rows(i).Item("ssalidasx").ToString) & vbTab & Reemplazardecimales(myData.Rows(i).Item("stotalsalidas").ToString) & vbTab & Reemplazardecimales(myData.Rows(i).Item("stotalsalidas2").ToString))
            Next i
            FileClose(1)
            MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
        Catch ex As Exception
            ' Any failure in the fill or the write is reported through Errores_locales with the VB
            ' error number and the exception text.
            Errores_locales(Err.Number, ex.Message, "Exportar informe de servicios")
        Finally
            ' Finally runs on every path, including the zero-row exit and exceptions, so the
            ' connection is closed and file number 1 is released even when writing stops partway.
            CN_Close(CoN)
            FileClose(1)
        End Try

    End Sub

    Private Sub ListadoCompletoDeInventarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoCompletoDeInventarioToolStripMenuItem.Click
        ' Listing is blocked while a record is being edited.
        If cmdsalvar.Enabled = True Then Exit Sub
        maxItems = 45 : ItemsImpresos = 0 : itemsActuales = 0
        ListadosS()
    End Sub

    ''' <summary>
    ''' Renaming needs a loaded record, a Yes answer and Seguro(43, …) setting HRespA to True. The
    ''' new code is validated and normalised, then stored with an UPDATE keyed on the old code. On
    ''' success the form is reloaded, and when SucurRed is set the same statement is passed to
    ''' EntornoSucursalPrepara.
    ''' </summary>
    Private Sub ModificarCódigoDeProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarCódigoDeProductoToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        Dim resp, txtNewCode As String
        resp = MsgBox("¿Desea Cambiar el codigo a este Servicio?" & vbCrLf & "(" & txtcode.Text & ") , " & Microsoft.VisualBasic.Left(txtdescribe.Text, 30) & "...", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Modificar Código")

        If resp = vbNo Then Exit Sub
        ' Reset first so that only Seguro setting HRespA to True lets the rename go ahead.
        HRespA = False
        Seguro(43, "Servicio, Cod; (" & txtcode.Text & " " & txtdescribe.Text & ")")
        If HRespA = True Then
            txtNewCode = InputBox("¡Introduzca un nuevo código!", "Cambio de código de Servicio")
            ' Cancelling the InputBox returns an empty string, which compares equal to Nothing in
            ' VB, so both cancel and blank input are rejected here.
            If txtNewCode = Nothing Then MsgBox("¡Codigo invalido!", MsgBoxStyle.Information, "Codigo incorrecto") : Exit Sub
            If FindInvalidCharacters(txtNewCode) > 0 Then
                MsgBox("No estan Permitidos los Siguientes Caracteres especiales /\*""¿?:<>|", MsgBoxStyle.Exclamation, "Código Incorrecto")
                Exit Sub
            End If
            ' Upper-cases the code, drops apostrophes, slashes and backslashes, and turns dots
            ' into commas. For example "ab.c'1" becomes "AB,C1". Removing apostrophes keeps the
            ' value from closing the quoted SQL literal it is concatenated into.
            txtNewCode = Replace(Replace(Replace(Replace(txtNewCode.ToUpper, "'", ""), "/", ""), "\", ""), ".", ",")


            ' The old code is kept in Tag and escaped with MySqlHelper.EscapeString because it
            ' goes into the WHERE clause.
            txtcode.Tag = txtcode.Text
            Dim codigoAnterior As String = MySqlHelper.EscapeString(CStr(txtcode.Tag))
            ' The new code is cut to 15 characters and then trimmed. For example
            ' "SERVICIO-LIMPIEZA" becomes "SERVICIO-LIMPIE". The same expression is repeated in
            ' the branch statement, so both stay identical.
            If CrearVarios("update servicios set scode ='" & Trim(Microsoft.VisualBasic.Left(txtNewCode, 15)) & "'" & " where scode ='" & codigoAnterior & "'") = True Then
                ' Reloads the record under its new code. The branch call below reads txtcode.Text
                ' after this reload.
                FindServicio(Trim(Microsoft.VisualBasic.Left(txtNewCode, 15)))
                MsgBox("¡Código Cambiado!", MsgBoxStyle.Information, "Servicio Modificado")
                txtsearch.Clear()
                If SucurRed = True Then EntornoSucursalPrepara(2, txtcode.Text, "update servicios set scode='" & Trim(Microsoft.VisualBasic.Left(txtNewCode, 15)) & "'" & " where scode ='" & codigoAnterior & "'", 0, False)
                txtcode.Tag = ""
            Else
                MsgBox("¡No se pudo cambiar el código!", MsgBoxStyle.Exclamation, "Imposible realizar")
                Exit Sub
            End If
        End If
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        ' PerformClick routes the toolbar button through the menu handler, so the same edit-mode
        ' and permission checks apply.
        ModificarCódigoDeProductoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button2.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        ' No record is created here; the user is only pointed to the search box, where entering a
        ' code starts creation.
        MsgBox("¡Escriba el Código del Producto a Crear en el Campo de Busqueda y Pulse Enter!", MsgBoxStyle.Information, "Crear Producto Nuevo")
        txtsearch.Focus()
    End Sub

    Private Sub CancelarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelarToolStripMenuItem.Click
        ' Relocks the controls and tells the user the edit was cancelled before any state is
        ' reset.
        Inv_bloqCotroles(True, 0)
        MsgBox("¡Se ha cancelado el Proceso!", MsgBoxStyle.Exclamation, "Proceso Cancelado")

        toton = False
        ' A new record has nothing stored to reload. An existing one is read again with
        ' FindServicio, which discards the unsaved edits. esnuevo must be checked before it is
        ' reset to 0 below.
        If esnuevo = 1 Then
        Else
            If txtcode.Text <> "" Then FindServicio(txtcode.Text)
        End If
        esnuevo = 0

        Button1.Enabled = True
        txtsearch.Enabled = True
        txtsearch.Clear()
        txtsearch.Focus()
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = Nothing Then Exit Sub
        FindServicio(txtcode.Text)
    End Sub

    Private Sub btninicia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btninicia.Click
        DuplicarImagenDeProductoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub DuplicarImagenDeProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuplicarImagenDeProductoToolStripMenuItem.Click
        ' Only works while a new record is being edited. imagenfiles holds the previous record as
        ' a pipe-separated string. Indexes 0 to 8 map to description, total cost, price 1, margin
        ' 1, price 2, margin 2, tax, print setting and scope, so it needs at least nine fields.
        If cmdsalvar.Enabled = True And esnuevo = 1 Then

            If imagenfiles.Length = 0 Then MsgBox("¡No hay Data anterior para Duplicar!", MsgBoxStyle.Exclamation, "Sin Data Anterior") : Exit Sub
            ' Refuses to overwrite a description the user has already typed.
            If txtdescribe.Text <> "" Then MsgBox("¡Ya Existen datos de descripción!" & vbCrLf & "Borre la descripción para poder Traer los datos Previos", MsgBoxStyle.Exclamation, "Duplicar Datos (producto Anterior)") : Exit Sub
            MsgBox("¡Recuerde Modificar La Descripción Para evitar valores Duplicados!", MsgBoxStyle.Information, "Duplicar Datos")
            Dim miarreglins() As String

            miarreglins = Split(imagenfiles.ToString, "|")
            txtdescribe.Text = miarreglins(0)
            lblelcostofull.Text = miarreglins(1)
            txtprecio1.Text = miarreglins(2)
            txtpr1.Text = miarreglins(3)
            txtprecio2.Text = miarreglins(4)
            txtpr2.Text = miarreglins(5)
            cmbiva.Text = miarreglins(6)
            cmbimpresion.Text = miarreglins(7)
            cmbambito.Text = miarreglins(8)
            txtdescribe.Focus()
        Else
            MsgBox("¡Función Solo para duplicar Los Datos de Un Producto Previo, En Uno Nuevo!", MsgBoxStyle.Exclamation, "Solo Disponibe al Crear")
        End If
    End Sub

    Private Sub DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Click

        ' Only works in edit mode with a code loaded. The menu item's own text serves as the
        ' state: either the margin boxes are editable and the price boxes read-only, or the
        ' reverse. The text and the hint label swap each time, so the next click reverses the
        ' mode.
        If cmdsalvar.Enabled = False Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        If DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear Porcentaje de Ganancia" Then
            txtpr1.ReadOnly = False : txtpr2.ReadOnly = False : txtprecio1.ReadOnly = True : txtprecio2.ReadOnly = True : DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear Precios de Venta" : lnldicelo.Text = "(F2) Para Desbloquear Precios de Venta"
        Else
            txtpr1.ReadOnly = True : txtpr2.ReadOnly = True : txtprecio1.ReadOnly = False : txtprecio2.ReadOnly = False : DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear Porcentaje de Ganancia" : lnldicelo.Text = "(F2) Para Desbloquear % Ganancia"
        End If
    End Sub

    ''' <summary>
    ''' With replyd False, only the two result boxes are zeroed. Otherwise it computes the average
    ''' output cost, the real cost of goods sold as unit cost × outputs, and that figure ÷ outputs.
    ''' For example, a cost of 2.50 with 4 outputs gives 10.00, and 10.00 ÷ 4 = 2.50.
    ''' txtcostorealvendido keeps its previous value unless both inputs are positive. Any exception
    ''' zeroes the two result boxes again.
    ''' </summary>
    Private Sub IEstadistica(ByVal replyd As Boolean)
        TextBox42.Text = 0 : txtprosalida.Text = 0

        If replyd = True Then

            Try

                If IsNumeric(txtcostosalidas.Text) And IsNumeric(txtsalidas.Text) Then
                    If CDbl(txtcostosalidas.Text) > 0 Then
                        TextBox42.Text = My_Formati(CDbl(txtcostosalidas.Text) / CDbl(txtsalidas.Text), decTot, 1)
                    End If
                End If


                If IsNumeric(lblelcostofull.Text) And IsNumeric(txtsalidas.Text) Then 'costo unitario . ultimocosto
                    If CDbl(lblelcostofull.Text) > 0 And CDbl(txtsalidas.Text) > 0 Then txtcostorealvendido.Text = My_Formati(CDbl(lblelcostofull.Text) * CDbl(txtsalidas.Text), decTot, 1)
                End If

                If IsNumeric(txtcostorealvendido.Text) And IsNumeric(txtsalidas.Text) Then 'costo unitario . ultimocosto
                    If CDbl(txtcostorealvendido.Text) > 0 And CDbl(txtsalidas.Text) > 0 Then txtprosalida.Text = My_Formati(CDbl(txtcostorealvendido.Text) / CDbl(txtsalidas.Text), decTot, 1)
                End If


                ' Label44 reports whether sale prices include tax, as set by yesIva, and shows it
                ' in red when they do.
                If yesIva = False Then
                    Label44.Text = "¡Impuestos No Incluidos en el Precio de Venta!"
                    Label44.ForeColor = Color.Black
                Else
                    Label44.Text = "¡Impuestos Incluidos en el Precio de Venta!"
                    Label44.ForeColor = Color.Red
                End If

            Catch ex As Exception
                TextBox42.Text = 0 : txtprosalida.Text = 0
            End Try

        End If
    End Sub

    Private Sub txtcostfact_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcostfact.KeyPress
        ' A dot or comma is passed through Cambiadecimales before filtering. After that only
        ' digits, backspace, Enter, comma and dot get through; any other key is blanked out. Enter
        ' moves focus along the chain txtcostfact, txtprcosto1, txtprcosto2, then cmbmonedappal
        ' when enabled or else txtprecio1.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        Select Case e.KeyChar
            Case "0" To "9" : Case vbBack : Case vbCr : Case "," : Case "." :
            Case Else : e.KeyChar = ""
        End Select
        If e.KeyChar = vbCr Then txtprcosto1.Focus()
    End Sub

    Private Sub txtcostfact_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcostfact.MouseHover
        ' Sets the tooltip text, title and icon each time the pointer rests on the invoice cost
        ' box.
        tpl1.SetToolTip(Me.txtcostfact, "Representa el costo expresado en la factura de compra")
        tpl1.ToolTipTitle = "Costo de Factura"
        tpl1.ToolTipIcon = ToolTipIcon.Info

    End Sub

    Private Sub txtcostfact_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcostfact.TextChanged
        ' Recalculates only while the user is typing in this box. Values set from code while the
        ' box lacks focus, such as in calcularElCosto, do not trigger another calculation.
        If txtcostfact.Focused = False Then Exit Sub

        txtcostfact.Text = Reemplazardecimales(txtcostfact.Text)

        calcularElCosto(True)
    End Sub

    Private Sub txtprcosto1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprcosto1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        Select Case e.KeyChar
            Case "0" To "9" : Case vbBack : Case vbCr : Case "," : Case "." :
            Case Else : e.KeyChar = ""
        End Select
        If e.KeyChar = vbCr Then txtprcosto2.Focus()
    End Sub

    Private Sub txtprcosto2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprcosto2.KeyPress
        ' Same filter as the invoice cost box. Enter here leaves the cost section, going to the
        ' currency combo when it is enabled.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        Select Case e.KeyChar
            Case "0" To "9" : Case vbBack : Case vbCr : Case "," : Case "." :
            Case Else : e.KeyChar = ""
        End Select
        If e.KeyChar = vbCr Then If cmbmonedappal.Enabled = True Then cmbmonedappal.Focus() Else txtprecio1.Focus()
    End Sub

    Private Sub txtprcosto1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprcosto1.TextChanged
        If txtprcosto1.Focused = False Then Exit Sub
        txtprcosto1.Text = Reemplazardecimales(txtprcosto1.Text)
        calcularElCosto(True)
    End Sub

    Private Sub txtprcosto2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprcosto2.TextChanged
        If txtprcosto2.Focused = False Then Exit Sub
        txtprcosto2.Text = Reemplazardecimales(txtprcosto2.Text)
        calcularElCosto(True)
    End Sub

    ''' <summary>
    ''' Any non-numeric input is reset to 0; an invalid invoice cost also clears both percentages
    ''' and their amounts. Each surcharge is invoice cost × percentage ÷ 100, with the percentage
    ''' first rounded to two decimals by Format and the result rounded to decRen. For example, 200
    ''' at 5% and 2.5% gives 10 and 5.
    ''' </summary>
    Private Sub calcularElCosto(ByVal evalor As Boolean)
        Dim dcosto As Double
        If IsNumeric(txtcostfact.Text) = False Then : txtcostfact.Text = 0 : txtprcosto1.Text = 0 : lblprcosto1.Text = 0 : txtprcosto2.Text = 0 : lblprcosto2.Text = 0 : End If
        If IsNumeric(txtprcosto1.Text) = False Then : txtprcosto1.Text = 0 : lblprcosto1.Text = 0 : End If
        If IsNumeric(txtprcosto2.Text) = False Then : txtprcosto2.Text = 0 : lblprcosto2.Text = 0 : End If
        If IsNumeric(lblelcostofull.Text) = False Then : lblelcostofull.Text = 0 : End If


        lblprcosto1.Text = Math.Round(CDbl(txtcostfact.Text) * CDbl(Format(CDbl(txtprcosto1.Text), "00.00")) / 100, decRen)
        lblprcosto2.Text = Math.Round(CDbl(txtcostfact.Text) * CDbl(Format(CDbl(txtprcosto2.Text), "00.00")) / 100, decRen)


        ' With evalor True the total is rebuilt from the parts: 200 + 10 + 5 gives 215.00. If the
        ' parts sum to 0 but a total already exists, the total is copied into the invoice cost.
        ' With evalor False the total is kept and the second surcharge absorbs the difference: a
        ' total of 220, invoice 200 and first surcharge 10 give 10.00.
        If evalor = True Then
            ' When both the invoice cost and the total are zero there is nothing to derive, so
            ' sale prices are not recalculated.
            If CDbl(txtcostfact.Text) = 0 And CDbl(lblelcostofull.Text) = 0 Then Exit Sub
            dcosto = CDbl(txtcostfact.Text) + CDbl(lblprcosto1.Text) + CDbl(lblprcosto2.Text)
            If CDbl(lblelcostofull.Text) > 0 And dcosto = 0 Then  '  Cuando Se Modifica El Costo Total Y Es<>'Del mismo Costo Total, Entonces, se Habilita La modificacion automatica del costo de factura
                txtcostfact.Text = lblelcostofull.Text
                dcosto = CDbl(lblelcostofull.Text)
            End If
            lblelcostofull.Text = Format(dcosto, "0.00")
        Else
            dcosto = CDbl(txtcostfact.Text) + CDbl(lblprcosto1.Text)
            lblprcosto2.Text = Format(CDbl(lblelcostofull.Text) - dcosto, "0.00")
        End If

        ' Sale prices are recalculated from the updated cost figures.
        CalculoPreciosVenta()
    End Sub



#End Region

End Class
