' Builds and drives an inventory count-and-adjust grid. Products are loaded from the productos
' table into db1 with their stock at the location shown in lblubicac. Counted quantities from db2
' are merged in, and the resulting shortages and surpluses are sent to ToAplic. The flow runs
' PrepdatamainInicia to lay out 23 columns, CargarDataMainAll to fill them, SupPrepara to merge
' counts, then tlaplicar_Click to apply and store results, while tlcancel_Click resets everything.
' Each of these steps ends with Sumar_AllTotalProds, so the summary labels are recomputed after
' every change, and column 13 is the counted mark that both the summary and the apply loop key on.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class scanpalm
    Inherits System.Windows.Forms.Form

    Private Sub PrepdatamainInicia()
        'COnstructor del DataGrid
        db1.Columns.Clear()
        ' The first argument becomes the column name as text. Every other method here reaches
        ' cells by position, so the order of these Add calls fixes the layout they all depend on.
        db1.Columns.Add(0, "Código")
        db1.Columns.Add(1, "Producto")
        ' Cost headers carry the currency text from Mone, and each quantity column is followed by
        ' its cost column.
        db1.Columns.Add(2, "Costo " & Mone.ToString)
        db1.Columns.Add(3, "Existencia Anterior")
        db1.Columns.Add(4, "Total. Costo " & Mone.ToString)
        db1.Columns.Add(5, "Exist. Recolectada")
        db1.Columns.Add(6, "Total. Costo " & Mone.ToString)
        db1.Columns.Add(7, "Exist. Faltante")
        db1.Columns.Add(8, "Total. Costo " & Mone.ToString)
        db1.Columns.Add(9, "Exist. Sobrante")
        db1.Columns.Add(10, "Total. Costo " & Mone.ToString)
        db1.Columns.Add(11, "Exist. Ajustada")
        db1.Columns.Add(12, "Total. Costo " & Mone.ToString)
        db1.Columns.Add(13, "Contabilizada")
        db1.Columns.Add(14, "ID Dep.")
        db1.Columns.Add(15, "Departamento.")
        db1.Columns.Add(16, "ID S-Dep.")
        db1.Columns.Add(17, "Sub Departamento.")
        db1.Columns.Add(18, "Medida")
        db1.Columns.Add(19, "Ubicación")
        db1.Columns.Add(20, "Exist. Otras Ubica")
        db1.Columns.Add(21, "Total. Costo " & Mone.ToString)
        db1.Columns.Add(22, "Acciones")
        db1.Columns(0).Width = 100
        db1.Columns(1).Width = 200
        db1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Clearing the rows and then summing an empty grid resets every summary label to zero.
        db1.Rows.Clear()
        Sumar_AllTotalProds()
    End Sub
    Private Function CargarDataMainAll() As Boolean
        ' Returns False without touching the grid when the connection cannot be opened. Rows with
        ' pden equal to 1 are left out, and the rest come sorted by description.
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return False
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select pcode, pdescribe, pdepaid,pdepartamento," &
            "pcosto, pmedida, pexiste, pdeposito1, pdeposito2, pdeposito3, pcomprometido, pproduce" &
            " FROM productos WHERE pden <> 1 order by pdescribe asc;"
        Pb1.Value = 0

        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)

            ' The grid is cleared only after Fill succeeds, so a failed query leaves the earlier
            ' rows in place.
            db1.Rows.Clear()
            If myData.Rows.Count > 0 Then

                Pb1.Maximum = myData.Rows.Count

                Dim costo As Double
                Dim existotal As Double
                Dim existubicac As Double
                Dim existotrasubic As Double
                Dim totalcosto As Double
                Dim totalcostootrasubic As Double

                For i As Integer = 0 To myData.Rows.Count - 1

                    ' Total stock is the sum of the six stock fields, rounded to three decimals.
                    ' For example, pexiste 5, pdeposito1 3, pdeposito2 0, pdeposito3 2,
                    ' pcomprometido 1 and pproduce 0 give 11.
                    existotal = Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pexiste").ToString)) _
                         + CDbl(Reemplazardecimales(myData.Rows(i).Item("pdeposito1").ToString)) _
                         + CDbl(Reemplazardecimales(myData.Rows(i).Item("pdeposito2").ToString)) _
                         + CDbl(Reemplazardecimales(myData.Rows(i).Item("pdeposito3").ToString)) _
                         + CDbl(Reemplazardecimales(myData.Rows(i).Item("pcomprometido").ToString)) _
                         + CDbl(Reemplazardecimales(myData.Rows(i).Item("pproduce").ToString)), 3)
                    costo = existotal * Reemplazardecimales(myData.Rows(i).Item("pcosto").ToString)
                    existubicac = 0
                    ' The text in lblubicac picks which field counts as stock for this location,
                    ' and any text other than the three Deposito names falls back to pexiste. With
                    ' Deposito 1 in the example above, this is 3.
                    If lblubicac.Text = "Deposito 1" Then
                        existubicac = Reemplazardecimales(myData.Rows(i).Item("pdeposito1").ToString)
                    Else
                        If lblubicac.Text = "Deposito 2" Then
                            existubicac = Reemplazardecimales(myData.Rows(i).Item("pdeposito2").ToString)
                        Else
                            If lblubicac.Text = "Deposito 3" Then
                                existubicac = Reemplazardecimales(myData.Rows(i).Item("pdeposito3").ToString)
                            Else
                                existubicac = Reemplazardecimales(myData.Rows(i).Item("pexiste").ToString)
                            End If
                        End If
                    End If
                    ' Stock elsewhere is total minus this location (11 - 3 = 8). With a cost of 2,
                    ' the location cost is 6 and the elsewhere cost is 16. Only the elsewhere cost
                    ' is floored at zero; the quantity is kept as computed.
                    existotrasubic = existotal - existubicac
                    totalcosto = existubicac * Reemplazardecimales(myData.Rows(i).Item("pcosto").ToString)
                    totalcostootrasubic = existotrasubic * Reemplazardecimales(myData.Rows(i).Item("pcosto").ToString)
                    If totalcostootrasubic < 0 Then totalcostootrasubic = 0
                    ' New rows start with counted, shortage and surplus at zero, adjusted stock
                    ' equal to the previous stock, column 13 at 0, and the sub-department and
                    ' action columns empty.
                    db1.Rows.Add(myData.Rows(i).Item("pcode").ToString, _
                                 myData.Rows(i).Item("pdescribe").ToString, _
                                 My_Formati(Reemplazardecimales(myData.Rows(i).Item("pcosto").ToString), decTot, 1), _
                                 Math.Round(existubicac, 3), _
                                 My_Formati(totalcosto, decTot, 1), _
                                 Math.Round(0, 3), _
                                 My_Formati(0, decTot, 1), _
                                 Math.Round(0, 3), _
                                 My_Formati(0, decTot, 1), _
                                 Math.Round(0, 3), _
                                 My_Formati(0, decTot, 1), _
                                 Math.Round(existubicac, 3), _
                                 My_Formati(totalcosto, decTot, 1), _
                                 0, _
                                 Val(myData.Rows(i).Item("pdepaid").ToString), _
                                 myData.Rows(i).Item("pdepartamento").ToString, _
                                 0, _
                                 "", _
                                 myData.Rows(i).Item("pmedida").ToString, _
                                 lblubicac.Text, _
                                 Math.Round(existotrasubic, 3), _
                                 My_Formati(totalcostootrasubic, decTot, 1), _
                                 "")
                    Pb1.Value += 1
                Next
            End If
            ' The connection is closed on both the success and the exception path. On an exception
            ' the method returns False, and any rows already added stay in the grid.
            CN_Close(CoN)
            Pb1.Value = Pb1.Maximum
            Sumar_AllTotalProds()
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Recomputes every summary label from the grid. Cells that are not numeric are skipped,
    ''' quantities are shown with three decimals and costs with decTot.
    ''' </summary>
    Private Sub Sumar_AllTotalProds()
        Dim sumapars(15) As Double
        For i As Integer = 0 To db1.Rows.Count - 1
            If IsNumeric(db1.Item(3, i).Value) Then sumapars(0) += CDbl(db1.Item(3, i).Value) 'Existe Actual
            If IsNumeric(db1.Item(4, i).Value) Then sumapars(1) += CDbl(db1.Item(4, i).Value) 'Total. Existe Actual
            If Val(db1.Item(13, i).Value) = 1 Then sumapars(2) += 1 'Contador de cuantos Disque Aplicados
            If IsNumeric(db1.Item(5, i).Value) Then sumapars(3) += CDbl(db1.Item(5, i).Value) 'Existe Recolectada
            If IsNumeric(db1.Item(6, i).Value) Then sumapars(4) += CDbl(db1.Item(6, i).Value) 'Total Existe Recolectada
            If IsNumeric(db1.Item(7, i).Value) Then sumapars(5) += CDbl(db1.Item(7, i).Value) 'Existe Faltante
            If IsNumeric(db1.Item(8, i).Value) Then sumapars(6) += CDbl(db1.Item(8, i).Value) 'Total Existe Faltante
            If IsNumeric(db1.Item(9, i).Value) Then sumapars(7) += CDbl(db1.Item(9, i).Value) 'Existe Sobrante
            If IsNumeric(db1.Item(10, i).Value) Then sumapars(8) += CDbl(db1.Item(10, i).Value) 'Total Existe Sobrante
            If IsNumeric(db1.Item(11, i).Value) Then sumapars(9) += CDbl(db1.Item(11, i).Value) 'Existe Ajustada
            If IsNumeric(db1.Item(12, i).Value) Then sumapars(10) += CDbl(db1.Item(12, i).Value) 'Total Existe Ajustada
            If IsNumeric(db1.Item(20, i).Value) Then sumapars(11) += CDbl(db1.Item(20, i).Value) 'Exist. fuera subica movilizada ... ahora almacenada
            If IsNumeric(db1.Item(21, i).Value) Then sumapars(12) += CDbl(db1.Item(21, i).Value) 'Total. Costo Fuera subi. hab
        Next
        lblmaxitemsl.Text = db1.RowCount
        lblexis.Text = My_Formati(sumapars(0), 3, 1)
        lblexistot.Text = My_Formati(sumapars(1), decTot, 1)
        ' This counts rows whose column 13 equals 1, and tlaplicar_Click compares its number of
        ' applied rows against this label.
        lblitcontb.Text = sumapars(2)
        lblexrecol.Text = My_Formati(sumapars(3), 3, 1)
        lblrecoltot.Text = My_Formati(sumapars(4), decTot, 1)
        lblexfal.Text = My_Formati(sumapars(5), 3, 1)
        lblfaltot.Text = My_Formati(sumapars(6), decTot, 1)
        lblexsobra.Text = My_Formati(sumapars(7), 3, 1)
        lblexsobratot.Text = My_Formati(sumapars(8), decTot, 1)
        lblexajust.Text = My_Formati(sumapars(9), 3, 1)
        lblexajustot.Text = My_Formati(sumapars(10), decTot, 1)
        lblexotrubi.Text = My_Formati(sumapars(11), 3, 1)
        lblexotrubitot.Text = My_Formati(sumapars(12), decTot, 1)
    End Sub
    ''' <summary>
    ''' Merges counted quantities into db1: column 0 of each db2 row is matched to a product code,
    ''' and its column 2 is added to the counted quantity. Returns False for an empty grid, or when
    ''' any db2 code was not found, although matched rows are still updated in that case.
    ''' </summary>
    Private Function SupPrepara() As Boolean
        If db1.Rows.Count = 0 Then Return False
        Dim po As Integer
        Dim inpo As Integer = 0
        Dim neo As Integer = 0
        Pb1.Value = 0
        Pb1.Maximum = db2.RowCount
        Dim sobr As Double
        Dim falt As Double
        Dim existaj As Double
        For fil As Integer = 0 To db2.Rows.Count - 1
            'ide, cantidad recolectada
            po = DevPosRowinbig(db2.Item(0, fil).Value)
            If po < 0 Then
                neo += 1
            Else
                ' The count is added rather than replaced, so repeated codes in db2 accumulate on
                ' the same product row.
                db1.Item(5, po).Value += CDbl(db2.Item(2, fil).Value)
                db1.Item(6, po).Value = My_Formati(CDbl(db1.Item(5, po).Value) * CDbl(db1.Item(2, po).Value), decTot, 1)
                sobr = 0
                falt = 0
                existaj = 0
                ' Shortage and surplus are measured against the previous stock in column 3. For
                ' example, previous 10 and counted 7 give shortage 3, surplus 0 and adjusted 10 -
                ' 3 + 0 = 7, which with cost 2 makes the adjusted cost 14. Equal quantities leave
                ' both at zero.
                If CDbl(db1.Item(5, po).Value) > CDbl(db1.Item(3, po).Value) Then
                    sobr = CDbl(db1.Item(5, po).Value) - CDbl(db1.Item(3, po).Value)
                Else
                    If CDbl(db1.Item(5, po).Value) < CDbl(db1.Item(3, po).Value) Then
                        falt = CDbl(db1.Item(3, po).Value) - CDbl(db1.Item(5, po).Value)
                    End If
                End If
                db1.Item(9, po).Value = sobr
                db1.Item(10, po).Value = My_Formati(CDbl(db1.Item(9, po).Value) * CDbl(db1.Item(2, po).Value), decTot, 1)
                db1.Item(7, po).Value = falt
                db1.Item(8, po).Value = My_Formati(CDbl(db1.Item(7, po).Value) * CDbl(db1.Item(2, po).Value), decTot, 1)
                existaj = CDbl(db1.Item(3, po).Value) - falt + sobr
                db1.Item(11, po).Value = existaj
                db1.Item(12, po).Value = My_Formati(CDbl(db1.Item(11, po).Value) * CDbl(db1.Item(2, po).Value), decTot, 1)
                ' Marking column 13 makes the row count as processed in the summary and makes it
                ' eligible in tlaplicar_Click.
                db1.Item(13, po).Value = 1
            End If
            Pb1.Value += 1
        Next
        Pb1.Value = Pb1.Maximum
        Sumar_AllTotalProds()
        ' The summary is refreshed before unmatched codes are reported, so a partial merge stays
        ' visible in the totals.
        If neo > 0 Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Linear, case-insensitive search of column 0. Returns the index of the first matching row, or
    ''' -1 for an empty code or no match.
    ''' </summary>
    Private Function DevPosRowinbig(bfind As String) As Integer
        If bfind = "" Then Return -1
        Dim pos As Integer = -1
        For i As Integer = 0 To db1.RowCount - 1
            If UCase(db1.Item(0, i).Value) = UCase(bfind) Then
                pos = i
                Exit For
            End If
        Next
        Return pos
    End Function
    ''' <summary>
    ''' Puts the buttons back to their start state, empties the grid, zeroes the totals and clears
    ''' the historic flag so that a new load can be applied.
    ''' </summary>
    Private Sub tlcancel_Click(sender As System.Object, e As System.EventArgs) Handles tlcancel.Click
        tlaplicar.Enabled = False
        tlstar.Enabled = True
        tlcancel.Enabled = False
        db1.Rows.Clear()
        Sumar_AllTotalProds()
        itishistoric = False

    End Sub
    ''' <summary>
    ''' Applies the counted differences to stock. A row is sent only when column 13 is above zero
    ''' and its counted quantity differs from the previous one. ToAplic gets the code, surplus
    ''' quantity and cost, and shortage quantity and cost, and its result sets the action code to
    ''' 200 or 100. Rows with equal quantities get 300 and count as applied without a call.
    ''' </summary>
    Private Sub tlaplicar_Click(sender As System.Object, e As System.EventArgs) Handles tlaplicar.Click
        If db1.RowCount < 1 Then
            MsgBox("¡No hay datos cargados para Procesar!", MsgBoxStyle.Exclamation, "Sin Datos")
            Exit Sub
        End If
        ' Grids flagged as historic are never applied.
        If itishistoric Then
            MsgBox("¡Lo que está observando es un archivo Historico, No se puede procesar!", MsgBoxStyle.Exclamation, "Vista de Historico")
            Exit Sub
        End If
        Dim quest As Short = MsgBox("¿Desea Iniciar el proceso de Aplicación de Cambios al Inventario?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Iniciar Cambios")
        If quest = vbNo Then Exit Sub
        lblfuncion.Text = "Iniciando Aplicación de Cambios de " & lblitcontb.Text & " de " & lblmaxitemsl.Text & " Productos con modificaciones. ... "

        ' inpross stays True for the whole loop and is cleared only at the end of the method.
        inpross = True
        Pb1.Value = 0
        Pb1.Maximum = db1.RowCount
        tlaplicar.Enabled = False
        tlcancel.Enabled = False
        Dim contaplic As Integer = 0
        Dim contnotaplic As Integer = 0
        For jk As Integer = 0 To db1.RowCount - 1
            If Val(db1.Item(13, jk).Value) > 0 Then 'DEBE SER MAYOR QUE CERO. OSEA, FUE MODIFICADO EN ALGUN CAMPO.
                If CDbl(db1.Item(3, jk).Value) <> CDbl(db1.Item(5, jk).Value) Then 'Es válido para proceso
                    If ToAplic(db1.Item(0, jk).Value, CDbl(db1.Item(9, jk).Value), CDbl(db1.Item(10, jk).Value), CDbl(db1.Item(7, jk).Value), CDbl(db1.Item(8, jk).Value)) = True Then
                        db1.Item(22, jk).Value = "200" '200 Actualizado Satisfactori 
                        contaplic += 1
                    Else
                        db1.Item(22, jk).Value = "100" '100 ERROR
                        contnotaplic += 1
                    End If
                Else
                    db1.Item(22, jk).Value = "300" '300 SIN CAMBIOS
                    contaplic += 1
                End If
            End If
            Pb1.Value = jk
        Next
        Sumar_AllTotalProds()
        Pb1.Value = Pb1.Maximum
        RellenarYMarcarErrores()
        ' The result name is the date text without slashes plus the first four characters of the
        ' time without colons; for example, a time of 10:45:30 contributes 1045.
        Dim nombrecorto As String = Trim(Replace(main.lblfecaja.Text, "/", "") & Microsoft.VisualBasic.Left(Replace(main.lblhora.Text, ":", ""), 4))
        ' Success means the applied count, including 300 rows, equals the marked-row count in
        ' lblitcontb. Only then is eliminarFilketos called and the results stored under the Hist
        ' prefix, and the lines are stored only if that result store succeeds.
        If contaplic = Val(lblitcontb.Text) Then
            MsgBox("Realizados (" & contaplic & ") Cambio(s) de " & Val(lblitcontb.Text), MsgBoxStyle.Information, "Ajustes aplicados Satisfactoriamente")
            eliminarFilketos()
            If AlmacenarResultadodeProcesos("Hist" & nombrecorto) Then AlmacenarHistoricoLines("Hist" & nombrecorto)
            lblfuncion.Text = "Realizados (" & contaplic & ") Cambio(s) de " & Val(lblitcontb.Text)
            AutOreport1()
        Else
            ' When nothing was applied, the buttons are re-enabled so the run can be retried. When
            ' some rows failed, results go under the Error prefix and the buttons are re-enabled
            ' as well.
            If contaplic = 0 Then
                MsgBox("No se realizó Ningun Ajuste", MsgBoxStyle.Exclamation, "Ajustes al Inventario")
                tlaplicar.Enabled = True
                tlcancel.Enabled = True
                lblfuncion.Text = "No se realizó Ningun Ajuste"
            Else
                If contnotaplic > 0 Then
                    MsgBox("Realizados (" & contaplic & ") Cambio(s) de " & Val(lblitcontb.Text) & vbNewLine & "Fallaron (" & contnotaplic & ") Cambio(s), que no se aplicaron", MsgBoxStyle.Information, "No todos los Ajustes se Aplicaron")
                    lblfuncion.Text = "Realizados (" & contaplic & ") Cambio(s) de " & Val(lblitcontb.Text) & ", Fallaron (" & contnotaplic & ") Cambio(s), que no se aplicaron"
                    If AlmacenarResultadodeProcesos("Error" & nombrecorto) Then AlmacenarHistoricoLines("Error" & nombrecorto)
                    tlaplicar.Enabled = True
                    tlcancel.Enabled = True
                    AutOreport1()
                End If
            End If
        End If
        ' The history list is refreshed on every path that gets past the confirmation question.
        inpross = False
        ListarHistorico()
    End Sub
End Class
