Imports System.Drawing.Printing

Partial Public Class Traslados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order being printed by ImprimirOrdenes (0 own consumption, 1 transfer) and its next row.
    ''' </summary>
    Dim ordenImpresa As Integer
    Dim filaOrden As Integer

    ''' <summary>
    ''' Warehouse code of an origin or destination as the stock routines name it.
    ''' </summary>
    Private Function DepositoDe(ByVal lugar As String) As String
        If lugar = "Deposito 1" Then
            Return "D1"
        ElseIf lugar = "Deposito 2" Then
            Return "D2"
        ElseIf lugar = "Deposito 3" Then
            Return "D3"
        Else
            Return "EX"
        End If
    End Function

    ''' <summary>
    ''' Loads the history of transfers and own consumptions (table traslado) of the period into
    ''' db1. MyOpcion1 is the period chosen in cmbmoving and MyCriterio1 the kind: 0 all,
    ''' 1 own consumptions, 2 transfers, 3 adjustments (own consumptions whose motive is an
    ''' adjustment).
    ''' </summary>
    Friend Function cargarTrasLados(ByVal fecha1 As String, ByVal fecha2 As String, ByVal MyOpcion1 As String, ByVal MyCriterio1 As String, Optional ByVal ClearRows As Boolean = False) As Boolean
        Dim SQL2 As String
        Dim SqlFecha1 As String
        Dim SqlFecha2 As String = ""
        If MyOpcion1 = "MES ACTUAL" Or MyOpcion1 = "MES ANTERIOR" Or MyOpcion1 = "MES" Then
            If EF_fechas(fecha1) = True Then
                SQL2 = "substring(tras_fecha,1,2)=@p0 and substring(tras_fecha,7,4)=@p1"
                SqlFecha1 = Strings.Left(fecha1, 2)
                SqlFecha2 = Mid(fecha1, 7, 4)
            Else
                SQL2 = "substring(tras_fecha,4,7)=@p0"
                SqlFecha1 = Mid(fecha1, 4, 7)
            End If
        ElseIf MyOpcion1 = "AÑO ACTUAL" Or MyOpcion1 = "AÑO ANTERIOR" Then
            SQL2 = "substring(tras_fecha,7,4)=@p0"
            SqlFecha1 = Mid(fecha1, 7, 4)
        ElseIf MyOpcion1 = "POR RANGO" Then
            If EF_fechas(fecha1) = True Then
                SQL2 = "CONCAT(substring(tras_fecha,7,4),'/',substring(tras_fecha,1,2),'/',substring(tras_fecha,4,2)) BETWEEN @p0 and @p1"
                SqlFecha1 = Mid(fecha1, 7, 4) & "/" & Mid(fecha1, 1, 2) & "/" & Mid(fecha1, 4, 2)
                SqlFecha2 = Mid(fecha2, 7, 4) & "/" & Mid(fecha2, 1, 2) & "/" & Mid(fecha2, 4, 2)
            Else
                SQL2 = "CONCAT(substring(tras_fecha,7,4),'/',substring(tras_fecha,4,2),'/',substring(tras_fecha,1,2)) BETWEEN @p0 and @p1"
                SqlFecha1 = Mid(fecha1, 7, 4) & "/" & Mid(fecha1, 4, 2) & "/" & Mid(fecha1, 1, 2)
                SqlFecha2 = Mid(fecha2, 7, 4) & "/" & Mid(fecha2, 4, 2) & "/" & Mid(fecha2, 1, 2)
            End If
        Else
            ' HOY, AYER, EL DIA and any other choice list a single day.
            SQL2 = "tras_fecha=@p0"
            SqlFecha1 = fecha1
        End If
        Select Case Val(MyCriterio1)
            Case 1 : SQL2 &= " and trtipo='AUTC'"
            Case 2 : SQL2 &= " and trtipo='TRLO'"
            Case 3 : SQL2 &= " and trtipo='AUTC' and trmotivo like 'Ajuste%'"
        End Select
        Dim datos As DataTable = LeerSql("select trasref, tras_fecha, trtipo, trmotivo, trextras, trresponsable, trfirma, trorigen, trdestino, trdpto, trcant, trcosto, trtotal, trcuantos, trestado, trequipo, trvacio from traslado where " & SQL2 & " order by trasref desc;", SqlFecha1, SqlFecha2)
        db1.Rows.Clear()
        If datos Is Nothing Then Return False
        For Each r As DataRow In datos.Rows
            db1.Rows.Add(r("tras_fecha").ToString, r("trasref").ToString, r("trmotivo").ToString, r("trextras").ToString, r("trresponsable").ToString,
                         r("trorigen").ToString, r("trdestino").ToString, r("trvacio").ToString, r("trdpto").ToString,
                         Reemplazardecimales(r("trcant").ToString), Reemplazardecimales(r("trcosto").ToString), Reemplazardecimales(r("trtotal").ToString),
                         r("trcuantos").ToString, r("trestado").ToString, r("trfirma").ToString, r("trequipo").ToString, r("trtipo").ToString)
        Next
        Return True
    End Function

    ''' <summary>
    ''' Takes the own consumption in dbajuste out of the chosen origin. Every row is checked
    ''' against its stock first, and one short row stops it with nothing changed; rows done are
    ''' green, so a retry skips them.
    ''' </summary>
    Private Function prepararAuto() As Boolean
        Dim inventario As New stock() : Dim fallidos As Integer = 0
        Dim deposit As String = DepositoDe(lblorigen.Text)
        Dim existe As Integer
        For rr As Integer = 0 To dbajuste.Rows.Count - 1
            If Val(dbajuste.Item(15, rr).Value) = 1 Then existe = inventario.Get_ExisteCombos(dbajuste.Item(0, rr).Value, dbajuste.Item(5, rr).Value, deposit) Else existe = inventario.Get_ExisteProducts(dbajuste.Item(0, rr).Value, dbajuste.Item(5, rr).Value, deposit)
            If existe <> 1 And dbajuste.Item(0, rr).Style.ForeColor <> Color.Green Then
                fallidos += 1 : dbajuste.Item(0, rr).Style.ForeColor = Color.Red
            End If
        Next
        If fallidos > 0 Then
            MsgBox("¡Se detectaron algunas existencias incorrectas en el inventario mientras se realizaba la comprobación inicial!", vbExclamation, "No se realizó ningún Cambio") : Return False
        End If
        For rr As Integer = 0 To dbajuste.Rows.Count - 1
            If dbajuste.Item(0, rr).Style.ForeColor <> Color.Green Then
                Dim hecho As Integer
                If Val(dbajuste.Item(15, rr).Value) = 1 Then hecho = inventario.Set_AutoconsumoCombos(dbajuste.Item(0, rr).Value, dbajuste.Item(5, rr).Value, dbajuste.Item(3, rr).Value, deposit) Else hecho = inventario.Set_AutoconsumoProducts(dbajuste.Item(0, rr).Value, dbajuste.Item(5, rr).Value, dbajuste.Item(3, rr).Value, deposit)
                If hecho = 1 Then
                    dbajuste.Item(0, rr).Style.ForeColor = Color.Green
                    modMaster.Hist_comprasSave(main.lblfecaja.Text, "", "Autoconsumo ", 0, 0, dbajuste.Item(5, rr).Value, dbajuste.Item(2, rr).Value, dbajuste.Item(0, rr).Value)
                    modMaster.Modifica_inventarioTodos(main.lblfecaja.Text, 2, dbajuste.Item(0, rr).Value, dbajuste.Item(1, rr).Value, dbajuste.Item(5, rr).Value, dbajuste.Item(6, rr).Value, dbajuste.Item(2, rr).Value, main.lblfecaja.Text, main.lblhora.Text, "Autoconsumo: " & cmbmotivo.Text, modMaster.UserOnline, modMaster.YoSoy, False)
                Else
                    fallidos += 1 : dbajuste.Item(0, rr).Style.ForeColor = Color.Red
                End If
            End If
        Next
        If fallidos > 0 Then
            MsgBox("¡No se pudieron Ajustar (" & fallidos & ") Productos por Errores en el autoconsumo!", vbExclamation + vbOKOnly, "Errores en Autoconsumo") : suma_autoconsumo() : Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Moves the products of dbtrl from their origin to their destination. A branch destination
    ''' goes through prepararAuto2; between the local warehouses every row is checked first and
    ''' then taken out of the origin and put into the destination.
    ''' </summary>
    Private Function prepararAuto1() As Boolean
        If lbldest.Text = "Sucursales" Then Return prepararAuto2()
        Dim inventario As New stock() : Dim fallidos As Integer = 0
        Dim existe As Integer
        For rr As Integer = 0 To dbtrl.Rows.Count - 1
            Dim origen As String = DepositoDe(dbtrl.Item(4, rr).Value)
            If Val(dbtrl.Item(16, rr).Value) = 1 Then existe = inventario.Get_ExisteCombos(dbtrl.Item(0, rr).Value, dbtrl.Item(6, rr).Value, origen) Else existe = inventario.Get_ExisteProducts(dbtrl.Item(0, rr).Value, dbtrl.Item(6, rr).Value, origen)
            If existe <> 1 And dbtrl.Item(0, rr).Style.ForeColor <> Color.Green Then
                fallidos += 1 : dbtrl.Item(0, rr).Style.ForeColor = Color.Red
            End If
        Next
        If fallidos > 0 Then
            MsgBox("¡Se detectaron algunas existencias incorrectas en el inventario mientras se realizaba la comprobación inicial!", vbExclamation, "No se realizó ningún Cambio") : Return False
        End If
        For rr As Integer = 0 To dbtrl.Rows.Count - 1
            If dbtrl.Item(0, rr).Style.ForeColor <> Color.Green Then
                Dim origen As String = DepositoDe(dbtrl.Item(4, rr).Value)
                Dim destino As String = DepositoDe(dbtrl.Item(5, rr).Value)
                Dim sale, entra As Integer
                If Val(dbtrl.Item(16, rr).Value) = 1 Then
                    sale = inventario.Set_TRasladosE_Combos(dbtrl.Item(0, rr).Value, dbtrl.Item(6, rr).Value, origen)
                    If sale = 1 Then entra = inventario.Set_TRasladosR_Combos(dbtrl.Item(0, rr).Value, dbtrl.Item(6, rr).Value, destino)
                Else
                    sale = inventario.Set_TRasladosE(dbtrl.Item(0, rr).Value, dbtrl.Item(6, rr).Value, origen)
                    If sale = 1 Then entra = inventario.Set_TRasladosR(dbtrl.Item(0, rr).Value, dbtrl.Item(6, rr).Value, destino)
                End If
                If sale = 1 And entra = 1 Then
                    dbtrl.Item(0, rr).Style.ForeColor = Color.Green
                Else
                    fallidos += 1 : dbtrl.Item(0, rr).Style.ForeColor = Color.Red
                End If
            End If
        Next
        If fallidos > 0 Then
            MsgBox("¡No se pudieron Trasladar (" & fallidos & ") Productos por Errores en traslado", vbExclamation + vbOKOnly, "Errores al trasladar") : suma_traslado() : Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Prints the order of the own consumption (0) or of the transfer (1) on screen to the default
    ''' printer, with its products, totals and the signatures.
    ''' </summary>
    Private Sub ImprimirOrdenes(ByVal cual As Integer)
        ordenImpresa = cual
        filaOrden = 0
        Try
            Dim pdoc As New PrintDocument
            ControladorImpresion.Usar(pdoc)
            AddHandler pdoc.PrintPage, AddressOf Imprime_Orden
            pdoc.Print()
        Catch ex As Exception
            MsgBox("No se puede imprimir, Error: " & ex.Message, MsgBoxStyle.Critical, "Error de impresora")
        End Try
    End Sub

    Private Sub Imprime_Orden(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim titulo As New Font("Arial", 12, FontStyle.Bold)
        Dim negrita As New Font("Arial", 8, FontStyle.Bold)
        Dim letra As New Font("Arial", 8, FontStyle.Regular)
        Dim derecha As New StringFormat() : derecha.Alignment = StringAlignment.Far
        Dim x As Single = ev.MarginBounds.Left
        Dim xm As Single = ev.MarginBounds.Right
        Dim y As Single = ev.MarginBounds.Top
        Dim grid As DataGridView
        Dim colCant As Integer

        ev.Graphics.DrawString(NombreEmpresa.ToString, titulo, Brushes.DarkBlue, x, y)
        y += titulo.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(IDpais.ToString & " " & RifEmpresa.ToString, letra, Brushes.Black, x, y)
        y += letra.GetHeight(ev.Graphics) * 2
        If ordenImpresa = 0 Then
            grid = dbajuste : colCant = 5
            ev.Graphics.DrawString("Orden de Autoconsumo # " & lblnu1.Text & "   Fecha " & TextBox2.Text, titulo, Brushes.Black, x, y)
            y += titulo.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Motivo: " & cmbmotivo.Text & "   " & txt2.Text, letra, Brushes.Black, x, y)
            y += letra.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Origen: " & lblorigen.Text & "   Responsable: " & txt1.Text, letra, Brushes.Black, x, y)
        Else
            grid = dbtrl : colCant = 6
            ev.Graphics.DrawString("Orden de Traslado # " & txtnro.Text & "   Fecha " & txtfecha.Text, titulo, Brushes.Black, x, y)
            y += titulo.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Motivo: " & CMBE2.Text & "   " & txte3.Text, letra, Brushes.Black, x, y)
            y += letra.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Origen: " & lblori.Text & "   Destino: " & lbldest.Text & "   Responsable: " & TXTE1.Text & "   Recibe: " & txte5.Text, letra, Brushes.Black, x, y)
        End If
        y += letra.GetHeight(ev.Graphics) * 2

        ev.Graphics.DrawString("Código", negrita, Brushes.Black, x, y)
        ev.Graphics.DrawString("Descripción", negrita, Brushes.Black, x + 100, y)
        ev.Graphics.DrawString("Cantidad", negrita, Brushes.Black, x + 420, y, derecha)
        ev.Graphics.DrawString("Costo", negrita, Brushes.Black, x + 520, y, derecha)
        ev.Graphics.DrawString("Total Costo", negrita, Brushes.Black, xm, y, derecha)
        y += negrita.GetHeight(ev.Graphics) + 2
        Do While filaOrden < grid.Rows.Count
            ev.Graphics.DrawString(CStr(grid.Item(0, filaOrden).Value), letra, Brushes.Black, x, y)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(CStr(grid.Item(1, filaOrden).Value), 45), letra, Brushes.Black, x + 100, y)
            ev.Graphics.DrawString(CStr(grid.Item(colCant, filaOrden).Value), letra, Brushes.Black, x + 420, y, derecha)
            ev.Graphics.DrawString(CStr(grid.Item(2, filaOrden).Value), letra, Brushes.Black, x + 520, y, derecha)
            ev.Graphics.DrawString(CStr(grid.Item(3, filaOrden).Value), letra, Brushes.Black, xm, y, derecha)
            filaOrden += 1
            y += letra.GetHeight(ev.Graphics) + 1
            If y >= ev.MarginBounds.Bottom - 80 Then Exit Do
        Loop
        If filaOrden < grid.Rows.Count Then
            ev.HasMorePages = True
            Exit Sub
        End If
        y += letra.GetHeight(ev.Graphics)
        If ordenImpresa = 0 Then
            ev.Graphics.DrawString("Total artículos " & lbltotalc.Text & "   Total costos " & Mone.ToString & " " & lblcostost.Text, negrita, Brushes.Black, x, y)
        Else
            ev.Graphics.DrawString("Total artículos " & lblc1.Text & "   Total costos " & Mone.ToString & " " & lbltc1.Text, negrita, Brushes.Black, x, y)
        End If
        y += negrita.GetHeight(ev.Graphics) * 4
        ev.Graphics.DrawLine(Pens.Black, x, y, x + 200, y)
        ev.Graphics.DrawLine(Pens.Black, xm - 200, y, xm, y)
        ev.Graphics.DrawString("Entrega", letra, Brushes.Black, x, y + 2)
        ev.Graphics.DrawString("Recibe", letra, Brushes.Black, xm - 200, y + 2)
        filaOrden = 0
        ev.HasMorePages = False
    End Sub

End Class
