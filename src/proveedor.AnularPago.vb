' Voids the supplier payment selected at row slrow1 of the dbpago grid. It reads the payment's ID,
' amount, type and document notes from that row. For each document the notes name, it subtracts
' the paid amount from that document's paid column in lista_gastos or lista_compras.
' GetDocCompraDBL can replace the amount subtracted and add to a total that goes to
' Saldo_Proveedores. The row then leaves the grid and Guardar_PProv saves the supplier's payments.
Imports MySql.Data.MySqlClient

Partial Public Class proveedor
    Inherits System.Windows.Forms.Form

    Private Sub tlanularpago_Click(sender As System.Object, e As System.EventArgs) Handles tlanularpago.Click
        ' The button is disabled before any check, so it stays disabled even when a validation
        ' below exits early.
        tlanularpago.Enabled = False
        tlanularpago.Tag = ""
        Dim idpago As Integer, tx1(), tx2() As String, xa, i, rc As Integer, monto, montoxpagar, codgasto, codcompra, codconsigna As Double
        ' Val yields 0 for empty or non-numeric text, so such a cell fails the ID check.
        idpago = CInt(Val(dbpago.Item(7, slrow1).Value))

        If idpago < 1 Then
            MsgBox("¡Numero de ID de Pago Incorrecto!", MsgBoxStyle.Exclamation, "No hay Número de Referencia de Pago")
            Exit Sub
        End If

        montoxpagar = dbpago.Item(2, slrow1).Value
        If montoxpagar = 0 Then
            MsgBox("¡No hay ningún monto de Pago definido!", MsgBoxStyle.Exclamation, "No hay Monto valor del Pago")
            Exit Sub
        End If

        Dim tipopago As String = dbpago.Item(8, slrow1).Value
        Dim notasdoc As String = dbpago.Item(6, slrow1).Value

        xa = 0
        monto = 0
        ' Notes hold entries split by "~", each entry being "code***type***amount".
        If tipopago = "Varios Documentos" Then
            tx1 = Split(notasdoc, "~")
            ' The loop stops one short of UBound. For example, "A***Gasto***10~B***x***5~" splits
            ' into three pieces with an empty last one, and only indices 0 and 1 are read.
            xa = UBound(tx1) - 1
            rc = 0

            For i = LBound(tx1) To xa
                ' Padding with two "***" makes tx2(1) and tx2(2) exist even for a bare code.
                tx2 = Split(tx1(i) + "******", "***")

                If tx2(0) <> "" Then
                    codcompra = 0
                    ' A non-numeric amount leaves codcompra at 0, so the UPDATE subtracts zero.
                    If IsNumeric(tx2(2)) Then
                        codcompra = CDbl(tx2(2))
                    End If

                    If tx2(1) = "Gasto" Then
                        Dim str() As String = Split(GetDocCompraDBL(tx2(0), 1, codcompra), "|")
                        ' When the reply's first field is "M", its second field becomes the amount
                        ' subtracted and its third is added to monto.
                        If str(0) = "M" Then
                            codcompra = CDbl(str(1))
                            monto = monto + CDbl(str(2))
                        End If
                        ' Swapping "," for "." keeps the SQL decimal literal valid under
                        ' comma-decimal cultures, so 12,5 becomes 12.5.
                        If CrearVarios("UPDATE lista_gastos SET gpagado=gpagado-" + CStr(Replace(CStr(codcompra), ",", ".")) + " WHERE gref='" + MySqlHelper.EscapeString(tx2(0)) + "';") Then
                            rc = rc + 1
                        End If

                    Else
                        Dim str() As String = Split(GetDocCompraDBL(tx2(0), 0, codcompra), "|")
                        If str(0) = "M" Then
                            codcompra = CDbl(str(1))
                            monto = monto + CDbl(str(2))
                        End If
                        If CrearVarios("UPDATE lista_compras SET buy_pagado=buy_pagado-" + CStr(Replace(CStr(codcompra), ",", ".")) + " WHERE buy_codigo='" + MySqlHelper.EscapeString(tx2(0)) + "';") Then
                            rc = rc + 1
                        End If
                    End If
                End If
            Next
        Else
            ' With a single document, the notes give only the code and type, and the amount
            ' subtracted starts as the payment amount from column 2.
            tx1 = Split(Replace(notasdoc, "~", ""), "***")
            If tx1(0) <> "" Then
                If tx1(1) = "Gasto" Then
                    Dim str() As String = Split(GetDocCompraDBL(tx1(0), 1, montoxpagar), "|")
                    If str(0) = "M" Then
                        montoxpagar = CDbl(str(1))
                        monto = monto + CDbl(str(2))
                    End If
                    CrearVarios("UPDATE lista_gastos SET gpagado=gpagado-" + CStr(Replace(CStr(montoxpagar), ",", ".")) + " WHERE gref='" + MySqlHelper.EscapeString(tx1(0)) + "';")
                Else
                    Dim str() As String = Split(GetDocCompraDBL(tx1(0), 0, montoxpagar), "|")
                    If str(0) = "M" Then
                        montoxpagar = CDbl(str(1))
                        monto = monto + CDbl(str(2))
                    End If
                    CrearVarios("UPDATE lista_compras SET buy_pagado=buy_pagado-" + CStr(Replace(CStr(montoxpagar), ",", ".")) + " WHERE buy_codigo='" + MySqlHelper.EscapeString(tx1(0)) + "';")
                End If
            End If
        End If
        ' Saldo_Proveedores is called only when "M" replies added a positive total.
        If monto > 0 Then
            Saldo_Proveedores(lblid.Text, monto, "+"c, 1)
        End If

        ' When the grid holds one row, it is cleared instead of removing by index.
        If dbpago.Rows.Count = 1 Then
            dbpago.Rows.Clear()
        Else
            dbpago.Rows.RemoveAt(slrow1)
        End If
        ' The supplier reloads and the success message shows only after a successful save.
        If Guardar_PProv(lblid.Text) Then
            FindProvee(lblid.Text, 0)
            MsgBox("¡Pago Anulado satisfactoriamente!", MsgBoxStyle.Information, "Control de Pagos Previos")
        Else
            MsgBox("¡No se pudo guardar la anulación del pago!", MsgBoxStyle.Exclamation, "Control de Pagos Previos")
        End If
    End Sub
End Class
