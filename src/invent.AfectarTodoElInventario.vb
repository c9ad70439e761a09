' Recalculates the cost, the two sale prices and the margins of every product whose pmoneydif is
' 0, then stores them tagged with the main currency. The code also holds three inventory menu
' handlers. AfectarPreciosEquivalentes loads the products into a detached DataGridView that serves
' only as a table, derives each cost, strips tax from both prices and passes them through
' PriceInDifMoneyDown and PriceInDifMoneyUP. It then writes one UPDATE per product and queues it
' for branches when SucurRed is set.
Imports MySql.Data.MySqlClient
Partial Public Class invent
    Inherits System.Windows.Forms.Form

    Public Sub AfectarPreciosEquivalentes()
        ' Without a connection the method returns silently, with no message.
        If Not ConectaLe(modMaster.Ser_localHost, modMaster.User_root, modMaster.Password_root, modMaster.DBGlobal) Then
            Exit Sub
        End If
        Dim ProcIva, ComIva, PCIva As Double, k, li As Integer
        Dim DataView1 As New DataGridView
        Dim Codi, Chupon As String

        Dim DevIva As Integer
        ' DevIva is the integer code of the currency in cmbmonedappal; it drives both price
        ' conversions and is written back as pmoneydif.
        DevIva = DevMonedaPVPINT(Me.cmbmonedappal.Text)
        DataView1.Columns.Clear()
        DataView1.Rows.Clear()
        DataView1.AllowUserToAddRows = False

        myData = New System.Data.DataTable
        myCommand.Connection = CoN
        Chupon = "select pcode, pcosto, pventa1, pporc1, pventa2, pporc2, piva, pcostoreal, pgastos, pdesc1, pden, pmoneydif FROM productos"
        ' Only rows with pmoneydif=0 are loaded, so once a row is saved with a nonzero DevIva, a
        ' later run skips it.
        myCommand.CommandText = Chupon & " where pmoneydif=0 order by pdescribe asc;"

        Dim jk As Integer
        Dim No As Integer

        ' CN_Close runs on success, on error and in Finally; a load error is swallowed, and an
        ' empty grid then ends in the message below.
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)

            DataView1.Rows.Clear()
            DataView1.Columns.Clear()
            ' Column positions are fixed: 0 code, 1 cost, 2 to 5 the two prices and percentages,
            ' 10 the tax code, 11 to 13 real cost, expenses and discount, and 18 the currency tag;
            ' the rest hold 0.
            DataView1.Columns.Add(0, "Code")
            DataView1.Columns.Add(1, "costo")
            DataView1.Columns.Add(2, "p1")
            DataView1.Columns.Add(3, "por1")
            DataView1.Columns.Add(4, "p2")
            DataView1.Columns.Add(5, "por2")
            DataView1.Columns.Add(6, "p3")
            DataView1.Columns.Add(7, "por3")
            DataView1.Columns.Add(8, "p4")
            DataView1.Columns.Add(9, "por4")
            DataView1.Columns.Add(10, IVApais.ToString)
            DataView1.Columns.Add(11, "Factura")
            DataView1.Columns.Add(12, "p1")
            DataView1.Columns.Add(13, "p2")
            DataView1.Columns.Add(14, "TP")
            DataView1.Columns.Add(15, "p5")
            DataView1.Columns.Add(16, "por5")
            DataView1.Columns.Add(17, "puni")
            DataView1.Columns.Add(18, "tmon")

            For k = 0 To myData.Rows.Count - 1
                DataView1.Rows.Add(myData.Rows(k).Item("pcode").ToString, _
                                   Reemplazardecimales(myData.Rows(k).Item("pcosto").ToString), Reemplazardecimales(myData.Rows(k).Item("pventa1").ToString), _
                                   Reemplazardecimales(myData.Rows(k).Item("pporc1").ToString), Reemplazardecimales(myData.Rows(k).Item("pventa2").ToString), _
                                   Reemplazardecimales(myData.Rows(k).Item("pporc2").ToString), 0, _
                                   0, 0, 0, myData.Rows(k).Item("piva").ToString, _
                                   Reemplazardecimales(myData.Rows(k).Item("pcostoreal").ToString), Reemplazardecimales(myData.Rows(k).Item("pgastos").ToString), _
                                   Reemplazardecimales(myData.Rows(k).Item("pdesc1").ToString), myData.Rows(k).Item("pden").ToString, 0, _
                                   0, 0, Val(myData.Rows(k).Item("pmoneydif").ToString))
            Next
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        Finally
            CN_Close(CoN)
        End Try

        If DataView1.RowCount = 0 Then
            MsgBox("¡No existen registros con el Valor de Equivalencia igual a la moneda principal (" + Mone.ToString + ")!", MsgBoxStyle.Exclamation, "No se encontraron coincidencias")
            Exit Sub
        End If

        Dim Cos As Integer = modMaster.decRen
        Dim CS1, CS2, CS3, Cra0, CPr0, c0, CoCoS, Pre, PrC, a, b, Cor2, Vp As Double


        For li = 0 To DataView1.RowCount - 1
            ' The rate comes from the codes IVA1 to IVA4 only when yesIva is set; any other code,
            ' or yesIva off, gives 0, so the divisor below is 1 and the prices keep their value.
            If yesIva Then
                If DataView1.Item(10, li).Value = "IVA1" Then
                    PCIva = Iva1
                ElseIf DataView1.Item(10, li).Value = "IVA2" Then
                    PCIva = Iva2
                ElseIf DataView1.Item(10, li).Value = "IVA3" Then
                    PCIva = Iva3
                ElseIf DataView1.Item(10, li).Value = "IVA4" Then
                    PCIva = Iva4
                Else
                    PCIva = 0
                End If
            Else
                PCIva = 0
            End If

            If Not IsNumeric(DataView1.Item(11, li).Value) Then DataView1.Item(11, li).Value = 0
            ' A missing or non-positive real cost falls back to pcosto; for example, pcostoreal 0
            ' and pcosto 80 give CS1 = 80.
            If CDbl(DataView1.Item(11, li).Value) <= 0 Then DataView1.Item(11, li).Value = DataView1.Item(1, li).Value
            CS1 = CDbl(DataView1.Item(11, li).Value)

            If Not IsNumeric(DataView1.Item(12, li).Value) Then DataView1.Item(12, li).Value = 0
            CS2 = CDbl(DataView1.Item(12, li).Value)

            If Not IsNumeric(DataView1.Item(13, li).Value) Then DataView1.Item(13, li).Value = 0
            CS3 = CDbl(DataView1.Item(13, li).Value)

            ' Both percentages are added to the base: CS1 100, CS2 10 and CS3 5 give c0 10, Cra0 5
            ' and CPr0 115, each passed through My_Formati with decTot.
            c0 = My_Formati((CS1 * (CS2 / 100)), decTot, 0)
            Cra0 = My_Formati((CS1 * (CS3 / 100)), decTot, 0)
            CPr0 = My_Formati(CS1 + c0 + Cra0, decTot, 0)
            PrC = CPr0 * CDbl(DataView1.Item(17, li).Value)

            ' The stored percentages read into a and b are replaced below by margins recomputed
            ' from the new prices.
            Pre = CDbl(Format(CDbl(DataView1.Item(2, li).Value), "0.00"))
            Cor2 = CDbl(Format(CDbl(DataView1.Item(4, li).Value), "0.00"))
            a = CDbl(Format(CDbl(DataView1.Item(3, li).Value), "00.00"))
            b = CDbl(Format(CDbl(DataView1.Item(5, li).Value), "00.00"))


            ' Removes tax. A rate of 12 gives "12.00" or "12,00", then "1.1200", and Val reads
            ' 1.12, so 112 becomes 100. This only holds for rates below 100.
            ProcIva = Pre / Val("1." & Replace(Replace(Format(PCIva, "00.00"), ",", ""), ".", ""))
            ' The net price is stored after conversion down with DevIva, while the margin over
            ' CPr0 uses that value converted back up; the second price follows the same path.
            Pre = PriceInDifMoneyDown(ProcIva, DevIva)
            CoCoS = PriceInDifMoneyUP(Pre, DevIva)
            a = DevPorcent(CPr0, CoCoS)

            ComIva = Cor2 / Val("1." & Replace(Replace(Format(PCIva, "00.00"), ",", ""), ".", ""))
            Cor2 = PriceInDifMoneyDown(ComIva, DevIva)
            Vp = PriceInDifMoneyUP(Cor2, DevIva)
            b = DevPorcent(CPr0, Vp)

            ' A price below cost would give a negative margin, which is stored as 0 instead.
            If a < 0 Then a = 0
            If b < 0 Then b = 0

            ' Numbers are converted to text with the current culture, so decimal commas become
            ' periods for SQL, and the product code is escaped with MySqlHelper.EscapeString.
            Codi = "UPDATE productos SET pcosto=" & Replace(CPr0, ",", ".") & ",pventa1=" & Replace(Pre, ",", ".") & ",pporc1=" & Replace(a, ",", ".") & ",pventa2=" & Replace(Cor2, ",", ".") & ",pporc2=" & Replace(b, ",", ".") & ",pcostoreal=" & Replace(CS1, ",", ".") & ",pgastos=" & Replace(CS2, ",", ".") & ",pdesc1=" & Replace(CS3, ",", ".") & ",pmoneydif=" & DevIva & " where pcode ='" & MySqlHelper.EscapeString(CStr(DataView1.Item(0, li).Value)) & "';"

            ' A failed local update is counted in No, while jk counts changes handed to
            ' EntornoSucursalPrepara, not changes confirmed at branches.
            If CrearVarios(Codi, 1) Then
                If SucurRed Then
                    EntornoSucursalPrepara(2, DataView1.Item(0, li).Value, Codi, 0, False)
                    jk += 1
                End If
            Else
                No += 1
            End If
        Next

        Dim Mensa As String = ""

        If SucurRed Then
            If jk > 0 Then Mensa = vbCrLf & "¡Cambios en Sucursales: (" & jk & " de " & DataView1.RowCount & ") Satisfactoriamente!"
        End If
        ' For example, 50 rows with 2 failures give "48 of 50".
        MsgBox("¡Cambios Locales: (" & Val(DataView1.RowCount) - No & " de " & Val(DataView1.RowCount) & ") Satisfactoriamente!" & Mensa, MsgBoxStyle.Information, "Actualización de Moneda y Precios")
    End Sub

    Private Sub AumentarODisminuirPreciosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AumentarODisminuirPreciosToolStripMenuItem.Click
        If Me.cmdsalvar.Enabled Then Exit Sub
        If Not Legaliza() Then Exit Sub
        ' Seguro is reached only after Legaliza returns True, and it receives the permission for
        ' raising or lowering prices.
        Seguro(Permisos.AumentarODisminuirPrecios, "")
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        If Me.cmdsalvar.Enabled Then Exit Sub
        Dim DevAgo As Short = MsgBox("¿Seguro que desea considerar agotados todos los" & vbCrLf & "productos, cuando la existencia sea = 0? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Considerar agotado")
        ' 7 is the No result of MsgBox, so only Yes runs the update.
        If DevAgo = 7 Then
            Exit Sub
        Else
            ' Sets pagotado to 0 on every row of productos; the message appears only when
            ' CrearVarios returns True.
            If CrearVarios("UPDATE productos SET pagotado = 0 ;") Then MsgBox("¡Corregido Satisfactoriamente!", MsgBoxStyle.Information, "Corregido")
        End If
    End Sub

    Private Sub ImprimirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripMenuItem.Click
        If Me.cmdsalvar.Enabled Then Exit Sub
        expinvent.Show()
    End Sub

End Class
