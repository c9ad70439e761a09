Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Covers the form while the document prints, so that it cannot be issued twice; tipo 1 tells
    ''' that a credit note is being printed.
    ''' </summary>
    Private Sub BloquearPantalla(ByVal bloquear As Boolean, Optional ByVal tipo As Integer = 0)
        If bloquear = True Then
            If tipo = 1 Then
                lbllinka.Text = "Espere mientras se Imprime la Nota de Crédito"
            Else
                lbllinka.Text = "Espere mientras se Imprime la Factura"
            End If
            Plock.Visible = True
            Plock.Dock = DockStyle.Fill
            Me.Refresh()
        Else
            Plock.Visible = False
            Plock.Dock = DockStyle.None
            Me.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the credit document of the customer (lugarprod) that the credit note affects: its
    ''' total into totalfact and what was paid on it into totalpag. Both stay 0 when the customer
    ''' owes nothing on it.
    ''' </summary>
    Private Sub ChkDeudaClienteI(ByVal idcliente As String, ByVal tipo As String, ByVal ndoc As String, ByVal fecha As String)
        totalfact = 0
        totalpag = 0
        Dim deuda As DataTable = LeerSql("select ljtotal, ljrec from lugarprod where ljid = @p0 and ljclave = @p1 and ljdoc = @p2 order by (ljfecha = @p3) desc;", Val(idcliente), tipo, ndoc, fecha)
        If deuda Is Nothing OrElse deuda.Rows.Count = 0 Then Exit Sub
        totalfact = Math.Round(CDbl(Reemplazardecimales(deuda.Rows(0).Item("ljtotal").ToString)), decTot)
        totalpag = Math.Round(CDbl(Reemplazardecimales(deuda.Rows(0).Item("ljrec").ToString)), decTot)
    End Sub

End Class
