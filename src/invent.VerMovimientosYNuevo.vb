' Lets the inventory form show a product's movement history for a chosen year and prompt the user
' to create a new product. The movement viewer reads the chosen year back from the menu item's Tag
' after the date dialog closes.
Partial Public Class invent
    Inherits System.Windows.Forms.Form

#Region "[2 ROW] CONTEXT MENU INV GRID"
    Private Sub mnuVerMovimientosDelProductoSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVerMovimientosDelProductoSel.Click

        If txtcode.Text = "" Then
            Exit Sub
        End If
        ' Clearing Tag first means a dialog that closes without writing a year leaves it empty,
        ' which triggers the error below instead of reusing a stale year.
        mnuVerMovimientosDelProductoSel.Tag = ""
        selectdate.Selfechas(0, 0)
        selectdate.ShowDialog()
        Dim yearmov As String = mnuVerMovimientosDelProductoSel.Tag
        If yearmov = "" Then
            MsgBox("Error al buscar informe de Movimientos", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Movimiento de Producto del año")
            Exit Sub
        End If

        ' The history file name is the product code followed directly by the year, with the .d3x
        ' extension, under Data\inh.
        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Data\inh\" & txtcode.Text & yearmov & ".d3x") Then
            Hist_comprasOpen(txtcode.Text, yearmov)
        Else
            MsgBox("No existe movimiento del producto en el año " & yearmov, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Datos no encontrados")
        End If

    End Sub

#End Region

    Private Sub NuevoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripMenuItem.Click
        ' Does nothing while cmdsalvar is enabled; otherwise creation starts from the search
        ' field.
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        MsgBox("¡Escriba el Código del Producto a Crear en el Campo de Busqueda y Pulse Enter!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Crear Producto Nuevo")
        txtsearch.Focus()
    End Sub


    Private Sub button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button2.Click
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        ' Reuses the menu handler so both entry points show the same prompt.
        NuevoToolStripMenuItem.PerformClick()

    End Sub


End Class
