' Handles the form's closing: VSalir can veto it, otherwise cleanup runs, quick-access table edits
' are saved in edit mode, and the form is disposed.
Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    Private Sub ventas_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Val gives 0 for a non-numeric table label; a False result cancels the close and skips
        ' all cleanup below.
        If Me.VSalir(Me.lbltipo.Text, CInt(Val(Me.lbltable.Text))) = False Then
            e.Cancel = True
        Else
            Me.Local_Cierra()

            ' A failed save is only reported and does not stop the close.
            If Me.inEdit = True Then
                If SaveNewTables() Then
                    MsgBox("¡Configuración de la Tabla de Acceso Rapido, almacenada Satisfactoriamente!", MsgBoxStyle.Information, "Cambios Guardados")
                Else
                    MsgBox("¡Error al guardar los cambios!", MsgBoxStyle.Critical, "Cambios No Guardados")
                End If
            End If

            Ventas_Cierra_Conf()
            If visorisopen Then
                ' The labels are read here, before Dispose below releases the form.
                Publicidad.DisplayII(1, Me.lbltipo.Text & " " & Me.lbltable.Text, "Cuenta: " & Me.lblcuenta.Text, Me.lbltotalVenta.Text, "Cerrando  --------------->", Me.lbltotalarticulos.Text)
            End If
            Me.Dispose()
        End If

    End Sub

End Class
