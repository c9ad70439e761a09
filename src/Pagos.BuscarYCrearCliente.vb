Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds the invoiced customer by its tax id and registers it when it is new, with the data
    ''' typed at the register and the kinds chosen in the combos. lblidcl then holds its id, which
    ''' ventas.Listo posts with the sale.
    ''' </summary>
    Private Sub BuscarYCrear(ByVal rif As String)
        If rif = "" Then Exit Sub
        Dim datos As String = ObtenerClienteDatos(rif, 1)
        If datos = "" And txtnombrecaja.Text <> "" Then
            CrearClientesNew(0, rif.ToUpper, txtnombrecaja.Text.ToUpper, txtdircaja.Text, "", "", txttelcaja.Text, txtemail.Text.ToLower, "", 1, 0, "", "", 0, 0, 0, 0,
                             main.lblfecaja.Text, "", "", "", "", 0, 0, 0, 0, 0, 0, 0, 0, "", "", 0, 0, 0, "", "", "", "", 0, "",
                             esther.DevContribuyeINT(cmbcontribuye.Text), esther.DevIdentificaINT(cmbidentifica.Text), esther.DevjuridicoINT(cmbjuridica.Text))
            datos = ObtenerClienteDatos(rif, 1)
        End If
        If datos <> "" Then lblidcl.Text = Val(Split(datos, "|")(0))
    End Sub

    ''' <summary>
    ''' What differs by country once the customer is known: the kinds of a registered customer come
    ''' from its record, so they can be chosen only for a new one, in the countries that list
    ''' them; in Colombia a digital invoice can carry an attachment.
    ''' </summary>
    Private Sub FuncionesEspecialesByCountry()
        Dim nuevo As Boolean = (Val(lblidcl.Text) = 0)
        cmbjuridica.Enabled = nuevo
        cmbidentifica.Enabled = nuevo And (MyCodeCountry = 170 Or MyCodeCountry = 862)
        cmbcontribuye.Enabled = nuevo And (MyCodeCountry = 170 Or MyCodeCountry = 32)
        If MyCodeCountry = 170 Then tladjuntar.Enabled = UsandoDfacture
    End Sub

End Class
