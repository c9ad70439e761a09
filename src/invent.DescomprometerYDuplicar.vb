' Adds extra inventory-form menu actions that run against the product currently loaded in the
' form's text boxes. The actions are releasing committed stock, deleting the product's image file,
' copying the previous product's data into a new one, switching which price fields can be edited,
' and opening the composite editor. Most handlers first check cmdsalvar.Enabled to tell editing
' mode from browsing mode. Several call FindProduct to reload the fields and read the product type
' from cmbtipoA through modMaster.DevTipoProdINT. ToshelAll is a separate lookup that returns one
' name column by id from one of four tables.
Imports System.IO.Ports
Imports System.Text

Imports System.Data.OleDb
Partial Public Class invent
    Inherits System.Windows.Forms.Form

#Region "fUNCIONES ADICIONALES INVENTARIO"
    Private Sub DescomprometerExistenciasDeEsteCodiToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DescomprometerExistenciasDeEsteCodiToolStripMenuItem.Click
        Dim PosA As Integer = 0
        Dim loque As Integer
        Dim fg As Short

        ' Releasing stock is only allowed while browsing, not while a record is being edited, and
        ' only when the committed quantity is nonzero.
        If cmdsalvar.Enabled = True Then Exit Sub
        If (Val(txtcomprometido.Text) = 0) Then Exit Sub
        If txtcode.Text = vbNullString Then
            MsgBox("¡No se encuentra el producto!", MsgBoxStyle.Critical, "Existencia = 0")
            Exit Sub
        End If
        
        ' The product is reloaded before its type and committed quantity are read, so the checks
        ' below use stored values rather than edited text.
        Call FindProduct(txtcode.Text)
        loque = modMaster.DevTipoProdINT(cmbtipoA.Text)

        If loque = 2 Then
            MsgBox("¡No Puede Descomprometer un Producto de Materia Prima, Abra los puestos (mesas, barras, deliverys) donde esté el Prodcuto Compuesto Maestro y devuelvalo para descomprometerlo!", MsgBoxStyle.Exclamation, "Producto Materia Prima")
            Exit Sub
        End If
        If RevisarInProduce(txtcode.Text) = True Then
            MsgBox("¡Este producto esta incluido en una o más formulas de produccion, No puede ser descomprometido!", MsgBoxStyle.Critical, "Producto vinculado a formula de produccion")
            Exit Sub
        End If
        ' Type 1 goes through the combo release call further down, so the check for being part of
        ' other composites is skipped for it.
        If loque <> 1 Then
            If modMaster.RevisarinComb(txtcode.Text, "<> 4") = True Then
                MsgBox("¡Este producto esta Incluido en Uno o mas productos Compuestos!" + vbCrLf + "¡No puede ser Descomprometido!", MsgBoxStyle.Critical, "Producto Vinculado a Otro")
                Exit Sub
            End If
        End If
        ' PosA is the count returned for this code and type, and the message below reports it as a
        ' number of locations. Only a count of zero allows the release from this screen; any other
        ' value sends the user to release from each location.
        PosA = Get_ListProductosinPedidos(txtcode.Text, loque)
        If PosA = 0 Then
            fg = MsgBox("¿Seguro que desea Descomprometer este producto?" + vbCrLf + txtcode.Text + " - " + Microsoft.VisualBasic.Left(txtdescribe.Text, 70), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Corregir existencias")
            If fg = MsgBoxResult.No Then Exit Sub

            ' HRespA is cleared before Seguro(56, "") is called, and the release goes ahead only
            ' if HRespA is True afterwards.
            HRespA = False
            Call modMaster.Seguro(56, "")
            If HRespA = False Then Exit Sub
            Dim Result As Integer
            Dim miclass As New stock

            ' The whole committed quantity in txtcomprometido is released. A result of 1 counts as
            ' success, and the product is then reloaded so the form shows the new figures.
            If modMaster.DevTipoProdINT(cmbtipoA.Text) = 1 Then
                Result = miclass.Des_ComBO_Comprometer(txtcode.Text, CDbl(txtcomprometido.Text), 0, False)
            Else
                Result = miclass.Des_Comprometer(txtcode.Text, CDbl(txtcomprometido.Text), 0)
            End If
            If Result = 1 Then
                MsgBox("¡Modificación Satisfactoria!", MsgBoxStyle.Information, "Modificado = OK")
                Call FindProduct(txtcode.Text)
            Else
                MsgBox("¡Imposible realizar esta operación!", MsgBoxStyle.Exclamation, "Error de Datos")
            End If

        Else
            MsgBox("¡Este producto aparece comprometido en mas de " + CStr(PosA) + " ubicación, No es posible Descomprometer por este módulo, Abra los puestos (mesas, barras, deliverys) ocupados y devuelva los productos comprometidos", MsgBoxStyle.Exclamation, "Descomprometer producto")
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when the .jpg named after the product code existed under RGlobaL +
    ''' Empfolder + "Data\" and was deleted. It returns False if the file is absent, or if deletion
    ''' throws, in which case the exception message is shown.
    ''' </summary>
    Private Function eliminarImagen() As Boolean
        Try
            If My.Computer.FileSystem.FileExists(RGlobaL + Empfolder + "Data\" & txtcode.Text & ".jpg") Then
                My.Computer.FileSystem.DeleteFile(RGlobaL + Empfolder + "Data\" & txtcode.Text & ".jpg")
                eliminarImagen = True
            Else
                eliminarImagen = False
            End If
        Catch ex As Exception
            MsgBox("¡No se pudo eliminar la Imagen!" + vbCrLf + ex.Message, MsgBoxStyle.Critical, "Eliminar Imagen Asociada")
            eliminarImagen = False
        End Try
    End Function
    Private Sub DesaspciarImagenDeProductoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DesaspciarImagenDeProductoToolStripMenuItem.Click
        Dim hhj As Short
        If (txtcode.Text = "") Then
            Exit Sub
        End If
        ' With no image file for this code the handler quits silently, before asking for
        ' confirmation.
        If My.Computer.FileSystem.FileExists(RGlobaL + Empfolder + "Data\" & txtcode.Text & ".jpg") = False Then

            Exit Sub
        End If
        hhj = MsgBox("¿Desea eliminar la Imagen Asociada al Producto: " + txtcode.Text + "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Imagen")

        If hhj = vbNo Then Exit Sub

        If eliminarImagen() = True Then
            MsgBox("¡Imagen Eliminada satisfactoriamente!", MsgBoxStyle.Information, "Eliminar Imagen Asociada")
        End If
    End Sub
    ''' <summary>
    ''' Returns the name for id sel_cmd from the table picked by cu: 0 linea, 1 sublinea, 2 marcas,
    ''' 3 proveedores. It returns "" when the connection fails or no row matches, the first row's
    ''' name column on a match, and Nothing if the query throws. The shared CoN, myCommand,
    ''' myAdapter and myData are reused, so callers must not run this while another query is using
    ''' them.
    ''' </summary>
    Private Function ToshelAll(ByVal sel_cmd As String, ByVal cu As Int16) As String
        If ConectaLe(modMaster.Ser_localHost, modMaster.User_root, modMaster.Password_root, modMaster.DBGlobal) = False Then Return ""
        myData = New DataTable

        myCommand.Connection = CoN
        If cu = 0 Then
            myCommand.CommandText = "select llinea from linea where llinid =@selid ;"
        ElseIf cu = 1 Then
            myCommand.CommandText = "select sllinea from sublinea where sllinid =@selid ;"
        ElseIf cu = 2 Then
            myCommand.CommandText = "select marca from marcas where minid =@selid ;"
        ElseIf cu = 3 Then
            myCommand.CommandText = "select snombre from proveedores where sproid =@selid ;"
        End If
        Dim prmSel = myCommand.CreateParameter()
        prmSel.ParameterName = "@selid"
        prmSel.Value = sel_cmd
        ' Parameters are cleared before adding @selid, so values left over from an earlier query
        ' on the shared command do not go along with this one.
        myCommand.Parameters.Clear()
        myCommand.Parameters.Add(prmSel)
        myAdapter.SelectCommand = myCommand
        Dim Abc As String
        Try
            myAdapter.Fill(myData)
            myCommand.Parameters.Clear()
            If myData.Rows.Count > 0 Then
                Abc = ""
                If cu = 0 Then
                    Abc = myData.Rows(0)("llinea").ToString()
                ElseIf cu = 1 Then
                    Abc = myData.Rows(0)("sllinea").ToString()
                ElseIf cu = 2 Then
                    Abc = myData.Rows(0)("marca").ToString()
                ElseIf cu = 3 Then
                    Abc = myData.Rows(0)("snombre").ToString()
                End If
                ' CoN is closed on every path that follows a successful ConectaLe.
                CN_Close(CoN)
                Return Abc
            End If
            CN_Close(CoN)
            Return System.String.Empty
        Catch ex As Exception
            myCommand.Parameters.Clear()
            CN_Close(CoN)
            Return Nothing
        End Try
    End Function
    Private Sub DuplicarImagenDeProductoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DuplicarImagenDeProductoToolStripMenuItem.Click
        ' Copying needs a new record being created: saving must be enabled and Esnuevo must be 1.
        ' It also needs a non-empty imagenfile and an empty description, so typed data is never
        ' overwritten.
        If cmdsalvar.Enabled <> True Then
            MsgBox("¡Función Solo para duplicar Los Datos de Un Producto Previo, En Uno Nuevo!", MsgBoxStyle.Exclamation, "Solo Disponibe al Crear")
            Exit Sub
        End If
        If Esnuevo <> 1 Then
            MsgBox("¡Función Solo para duplicar Los Datos de Un Producto Previo, En Uno Nuevo!", MsgBoxStyle.Exclamation, "Solo Disponibe al Crear")
            Exit Sub
        End If
        If imagenfile.Length = 0 Then
            MsgBox("¡No hay Data anterior para Duplicar!", MsgBoxStyle.Exclamation, "Sin Data Anterior")
            Exit Sub
        End If
        If txtdescribe.Text <> vbNullString Then
            MsgBox("¡Ya Existen datos de descripción!" + vbCrLf + "Borre la descripción para poder Traer los datos Previos", MsgBoxStyle.Exclamation, "Duplicar Datos (producto Anterior)")
            Exit Sub
        End If
        MsgBox("¡Recuerde Modificar La Descripción Para evitar valores Duplicados!", MsgBoxStyle.Information, "Duplicar Datos")

        ' imagenfile is a "|"-separated record and must hold at least 29 fields, indexes 0 to 28.
        ' Fewer fields would make an index below throw.
        Dim stra() As String = Split(imagenfile.ToString, "|")
        txtdescribe.Text = stra(0)
        txtiddep.Text = stra(1)
        txtdepartamento.Text = stra(2)
        txtidprovee.Text = stra(3)
        txtprovee.Text = stra(4)
        txtextras.Text = stra(5)
        lblelcostofull.Text = stra(6)
        txtprecio1.Text = stra(7)
        txtpr1.Text = stra(8)
        txtprecio2.Text = stra(9)
        txtpr2.Text = stra(10)
        txtagotado.Text = stra(11)
        cmbuni.Text = stra(12)
        cmbiva.Text = stra(13)
        ' Val turns the text into a number for the checkbox state; for example "1" gives Checked
        ' and "0" gives Unchecked.
        chkrestringe.CheckState = CType(CInt(Val(stra(14))), CheckState)
        txtpzmax.Text = stra(15)
        txtmaxdesc.Text = stra(16)
        txtcostfact.Text = stra(17)
        txtprcosto1.Text = stra(18)
        txtprcosto2.Text = stra(19)
        cmbtipoA.Text = stra(20)
        cmbacc.Text = stra(21)
        cmbacc1.Text = stra(22)
        cmbacc2.Text = stra(23)
        txtcod.Text = stra(24)
        txtcod1.Text = stra(25)
        txtcod2.Text = stra(26)
        cmbimpresion.Text = stra(27)
        ' Field 28 holds a numeric currency code, which DevMonedaPVPSTR turns into the combo's
        ' text. CalcularVmonedas then recomputes the values that depend on that currency.
        cmbmonedappal.Text = DevMonedaPVPSTR(CInt(Val(stra(28))))
        Call CalcularVmonedas()

        txtdescribe.Focus()
    End Sub

    Private Sub DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Click
        If cmdsalvar.Enabled = False Then Exit Sub
        If (txtcode.Text = "") Then Exit Sub
        ' The menu item's own caption stores the toggle state. Each click makes either the two
        ' percentage boxes or the two price boxes editable, never both, and flips the caption and
        ' the F2 hint to match.
        If DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear Porcentaje de Ganancia" Then
            txtpr1.ReadOnly = False
            txtpr2.ReadOnly = False
            txtprecio1.ReadOnly = True
            txtprecio2.ReadOnly = True
            DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear Precios de Venta"
            lnldicelo.Text = "(F2) Para Desbloquear Precios de Venta"
        Else
            txtpr1.ReadOnly = True
            txtpr2.ReadOnly = True
            txtprecio1.ReadOnly = False
            txtprecio2.ReadOnly = False
            DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear Porcentaje de Ganancia"
            lnldicelo.Text = "(F2) Para Desbloquear % Ganancia"
        End If
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ' The composite editor opens only while browsing a saved product whose type is 1 and which
        ' has no committed stock.
        If txtcode.Text = "" Then Exit Sub
        If cmdsalvar.Enabled = True Then Exit Sub
        If modMaster.DevTipoProdINT(cmbtipoA.Text) = 1 Then
            ' CDbl throws if txtcomprometido holds non-numeric text, and the later conversions of
            ' the cost and percentage boxes behave the same way.
            If CDbl(txtcomprometido.Text) > 0 Then
                MsgBox("¡El producto " + txtcode.Text + ", Tiene articulos comprometidos actualmente!", MsgBoxStyle.Critical, "Producto comprometido")
                Exit Sub
            End If
            If CDbl(txtcomprometido.Text) > 0 Then
                MsgBox("¡El producto " + txtcode.Text + ", Tiene articulos comprometidos actualmente!", MsgBoxStyle.Critical, "Producto comprometido")
                Exit Sub
            End If
            ' frmcombo receives the code, description, both costs and both percentages, with 0 and
            ' two 0.0 values in the other positions. It is then shown modally, so this handler
            ' waits until it closes.
            frmcombo.IniciarCombos(txtcode.Text, Me.txtdescribe.Text, 0, CDbl(Me.txtprcosto1.Text), CDbl(Me.txtprcosto2.Text), CDbl(Me.txtpr1.Text), CDbl(Me.txtpr2.Text), 0.0R, 0.0R)
            frmcombo.btnsearch.Focus()
            frmcombo.ShowDialog()
        ElseIf modMaster.DevTipoProdINT(cmbtipoA.Text) = 2 Then
            MsgBox("¡Este producto No es Compuesto!", MsgBoxStyle.Exclamation, "Productos Compuestos")
        Else

            MsgBox("¡Este producto No es Compuesto!", MsgBoxStyle.Exclamation, "Productos Compuestos")
        End If
    End Sub

#End Region

End Class
