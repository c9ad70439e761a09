' Moves an open account's order lines from one table to another, recomputes the sale totals shown
' on the form, and keeps the npedido records and usage flags in step with the grid. Fuscionar
' copies the dbcuenta grid aside, then empties and saves the source account and sets the source's
' usage flag. It then switches the form's type, table and account labels to the target, opens it,
' appends the copied lines and saves the result. AutosumaFac reads dbcuenta to fill the totals
' labels and the per-account totals, and GuardarDatosMesas replaces the stored lines of one
' account with the grid's rows, so the grid and labels must point at the same table before each
' save. InforMarDev appends a record to a monthly log, and Local_Cierra writes the grid's column
' widths to a local file.
Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    Friend Sub Fuscionar(chepa As String, chepa1 As String)

        ' dtp holds a copy of every grid line while dbcuenta is cleared and reloaded for the
        ' target; its 17 columns take the 16 values per line, indexes 0 to 15.
        Dim dtp As New DataGridView, dtc As New DataGridView
        Dim z As Integer

        For z = 0 To 16 Step 1
            dtp.Columns.Add(z, "Count " & z)
            dtc.Columns.Add(z, "Count " & z)
        Next z

        'First Double Row Capture:
        For z = 0 To dbcuenta.Rows.Count - 1 Step 1
            dtp.Rows.Add(dbcuenta.Item(0, z).Value, dbcuenta.Item(1, z).Value, dbcuenta.Item(2, z).Value, dbcuenta.Item(3, z).Value, dbcuenta.Item(4, z).Value, dbcuenta.Item(5, z).Value, dbcuenta.Item(6, z).Value, dbcuenta.Item(7, z).Value, dbcuenta.Item(8, z).Value, dbcuenta.Item(9, z).Value, dbcuenta.Item(10, z).Value, dbcuenta.Item(11, z).Value, dbcuenta.Item(12, z).Value, dbcuenta.Item(13, z).Value, dbcuenta.Item(14, z).Value, dbcuenta.Item(15, z).Value)
        Next z

        ' Clearing and recounting before the save below stores the source account with no lines
        ' and shows its totals as zero.
        dbcuenta.Rows.Clear()
        AutosumaFac()

        ' The delete and EN_Uso read lbltipo and lbltable, so they must run before those labels are
        ' switched to the target table.
        GuardarDatosMesas(Val(lbltable.Text), Val(lblcuenta.Text) - 1)
        ' The source stays in use while its other accounts hold lines, as VSalir leaves it.
        If lbllaotra.Text > 0 Then
            main.EN_Uso(Strings.Left(lbltipo.Text, 1), Val(lbltable.Text), 1, CStr(lblmesname.Tag), lblmesname.Text)
        Else
            main.EN_Uso(Strings.Left(lbltipo.Text, 1), Val(lbltable.Text), 0, "", "")
        End If
        lbltipo.Text = chepa
        lbltable.Text = chepa1
        ' The target is opened on its first account, so the lines are saved to that one, and its
        ' other accounts are read as the target's.
        lblcuenta.Text = 1
        AbrirCuentaV(True, Strings.Left(lbltipo.Text, 1), Val(lbltable.Text), 0)
        GetTotCuentasV(Strings.Left(lbltipo.Text, 1), Val(lbltable.Text))

        'Second Double Row Capture:
        For z = 0 To dtp.Rows.Count - 2 Step 1
            ' The count minus two stops before dtp's last row, the empty new-row entry a
            ' DataGridView keeps while it allows users to add rows, so only captured lines are
            ' copied back, after any rows the grid holds once the target is opened.
            dbcuenta.Rows.Add(dtp.Item(0, z).Value, dtp.Item(1, z).Value, dtp.Item(2, z).Value, dtp.Item(3, z).Value, dtp.Item(4, z).Value, dtp.Item(5, z).Value, dtp.Item(6, z).Value, dtp.Item(7, z).Value, dtp.Item(8, z).Value, dtp.Item(9, z).Value, dtp.Item(10, z).Value, dtp.Item(11, z).Value, dtp.Item(12, z).Value, dtp.Item(13, z).Value, dtp.Item(14, z).Value, dtp.Item(15, z).Value)
        Next z

        Grid_Autoscrolling(dbcuenta)

        ' lblcuenta is now 1, so this writes stored account 0 of the target table, replacing its
        ' lines with the whole grid.
        GuardarDatosMesas(Val(lbltable.Text), Val(lblcuenta.Text) - 1)

        AutosumaFac()

        MsgBox("¡Se logró unir Satisfactoriamente!", MsgBoxStyle.Information, "Unir / Fusionar")

    End Sub

    ''' <summary>
    ''' Recomputes every total from dbcuenta: line totals in column 4 are split by the tax code in
    ''' column 5, the discount percent in lblmidesc is taken off each bucket, tax is charged on the
    ''' discounted bases, and service and the extra tax are charged on the discounted subtotal.
    ''' Example without rounding effects: an IVA1 line of 100, an exempt line of 50, a 10% discount,
    ''' Iva1 of 16 and 10% service give bases 90, exempt 45, tax 14.4, service 13.5 and a total of
    ''' 162.9.
    ''' </summary>
    Friend Sub AutosumaFac()

        Dim dtTotal As Double
        Dim item, i18, i28, i38, totalIvaPr, Localdesc(4), TotalIvaCero, TotalIvaServi, platos, TotalColumnas As Double
        Dim SumPrice, SumCanti, SumPExe As Double
        Dim x As Short

        For x = 0 To dbcuenta.Rows.Count - 1 Step 1

            ' A non-numeric line total counts as zero, but the line is still coloured and its
            ' quantity and price are still summed.
            If IsNumeric(dbcuenta.Item(4, x).Value) Then dtTotal = dbcuenta.Item(4, x).Value Else dtTotal = 0

            ' Codes other than IVA1, IVA2 and IVA3, empty ones included, go to the exempt bucket.
            If dbcuenta.Item(5, x).Value = "IVA1" Then
                i18 = i18 + dtTotal
            ElseIf dbcuenta.Item(5, x).Value = "IVA2" Then
                i28 = i28 + dtTotal
            ElseIf dbcuenta.Item(5, x).Value = "IVA3" Then
                i38 = i38 + dtTotal
            Else
                TotalIvaCero = TotalIvaCero + dtTotal
            End If

            If IsNumeric(dbcuenta.Item(0, x).Value) Then SumCanti = SumCanti + dbcuenta.Item(0, x).Value

            If IsNumeric(dbcuenta.Item(9, x).Value) Then SumPrice = SumPrice + dbcuenta.Item(9, x).Value

            ' A line with any text in columns 12, 13 or 14 is shown in light coral; every other
            ' line is reset to white, so old colouring is cleared on each recount.
            If dbcuenta.Item(12, x).Value <> "" Or dbcuenta.Item(13, x).Value <> "" Or dbcuenta.Item(14, x).Value <> "" Then
                ColorearLineas(dbcuenta, x, Color.LightCoral)
            Else
                ColorearLineas(dbcuenta, x, Color.White)
            End If

        Next x

        ' Subtotal before discount across all four buckets.
        TotalColumnas = My_Formati(i18 + i28 + i38 + TotalIvaCero, decRen)

        item = lblmidesc.Text

        Localdesc(0) = i18 * item / 100
        Localdesc(1) = i28 * item / 100
        Localdesc(2) = i38 * item / 100
        Localdesc(3) = TotalIvaCero * item / 100

        ' The discount comes off before tax, so the taxes below are charged on the reduced bases.
        i18 = Math.Round(i18 - Localdesc(0), decTot)
        i28 = Math.Round(i28 - Localdesc(1), decTot)
        i38 = Math.Round(i38 - Localdesc(2), decTot)
        TotalIvaCero = Math.Round(TotalIvaCero - Localdesc(3), decTot)

        Dim i_18, i_28, i_38 As Double

        ' The rate is a percent, so a rate of 16 gives 0.16 and a rate of 12.5 gives 0.125.
        i_18 = i18 * CDbl(Iva1) / 100
        i_28 = i28 * CDbl(Iva2) / 100
        i_38 = i38 * CDbl(Iva3) / 100

        SumPExe = My_Formati(i18 + i28 + i38, decRen)

        'Totales:
        totalIvaPr = My_Formati(i_18 + i_28 + i_38, decRen)

        ' Discounted taxable bases plus the discounted exempt amount; both the extra tax and the
        ' service charge are taken from this figure, so neither includes tax.
        TotalIvaServi = My_Formati(SumPExe + TotalIvaCero, decRen)

        'Controles de Usuario de Montos de varios Impuestos
        If Iva4 > 0 Then
            chkotros.CheckState = CheckState.Checked
            ' The rate goes through Format "00.00" and back to Double before use, so an Iva4 of 5
            ' becomes "05.00" and then 5.
            platos = My_Formati(TotalIvaServi * CDbl(Format(Iva4, "00.00")) / 100, decRen)
            lbliva4.Text = Iva4
        Else
            chkotros.CheckState = CheckState.Unchecked
            platos = 0
            lbliva4.Text = 0
        End If

        ' These defaults stand when IsContribuyente is false, so the exempt wording is shown
        ' whatever the line codes are.
        Label12.Text = "No Aplica"

        lbldescribeiva.Text = IVApais.ToString & " Exonerado"

        If IsContribuyente Then

            ' Only when a single rate carries tax is that rate named on the labels; tax under more
            ' than one rate gives the mixed wording, with Tag set to Iva1.
            If i_18 = 0 And i_28 = 0 And i_38 = 0 Then

                Label12.Text = "No Aplica"
                lbldescribeiva.Text = IVApais.ToString & " Exonerado"
                lbldescribeiva.Tag = 0

            ElseIf i_18 > 0 And i_28 = 0 And i_38 = 0 Then

                Label12.Text = "Base Imp. " & Iva1 & " % " & Mone.ToString
                lbldescribeiva.Text = IVApais.ToString & " " & Iva1 & " %"
                lbldescribeiva.Tag = Iva1
            ElseIf i_28 > 0 And i_18 = 0 And i_38 = 0 Then

                Label12.Text = "Base Imp. " & Iva2 & " % " & Mone.ToString
                lbldescribeiva.Text = IVApais.ToString & " " & Iva2 & " %"
                lbldescribeiva.Tag = Iva2

            ElseIf i_38 > 0 And i_18 = 0 And i_28 = 0 Then

                Label12.Text = "Base Imp. " & Iva3 & " % " & Mone.ToString
                lbldescribeiva.Text = IVApais.ToString & " " & Iva3 & " %"
                lbldescribeiva.Tag = Iva3
            Else

                Label12.Text = "Total Bases Imp. " & Mone.ToString
                lbldescribeiva.Text = "Varias Tasas " & IVApais.ToString & " %"
                lbldescribeiva.Tag = Iva1

            End If
        End If

        Dim Servc, ServGeneral As Double

        ' lblmiserv holds the service percent; zero or less leaves the service box unchecked and
        ' the charge at 0.
        Servc = lblmiserv.Text

        chkservicio.CheckState = Windows.Forms.CheckState.Unchecked
        lblporser.Text = 0

        ServGeneral = 0

        If Servc > 0 Then

            chkservicio.CheckState = Windows.Forms.CheckState.Checked
            lblporser.Text = Servc

            ServGeneral = TotalIvaServi * CDbl(Format(CDbl(lblporser.Text), "00.00")) / 100

        End If

        lblb1.Text = i18
        lblb2.Text = i28
        lblb3.Text = i38

        lblexento.Text = My_Formati(TotalIvaCero, decTot, 1)

        lblsub.Text = My_Formati(TotalColumnas, decTot, 1)

        lbli1.Text = i_18
        lbli2.Text = i_28
        lbli3.Text = i_38

        lblbases.Text = My_Formati(SumPExe, decTot, 1)
        lblIva1.Text = My_Formati(totalIvaPr, decTot, 1)

        lblotroimp.Text = platos
        lblprd.Text = Math.Round(item, decTot)

        lbldesc1.Text = My_Formati(Localdesc(0) + Localdesc(1) + Localdesc(2) + Localdesc(3), decTot, 1)
        lblserv1.Text = My_Formati(ServGeneral, decTot, 1)

        lbltotalarticulos.Text = Math.Round(SumCanti, 3)
        lblcosto.Text = Math.Round(SumPrice, decTot)

        ' Grand total: discounted bases and exempt amount, tax, service and the extra tax.
        lbltotalVenta.Text = My_Formati(SumPExe + TotalIvaCero + totalIvaPr + ServGeneral + platos, decTot, 1)

        Dim A, Acc As Double

        Lc1.Text = lbltotalVenta.Text

        'Control de Propinas :
        '*******************************************
        lbllaotr.Text = "Total Otras Cuentas " & Mone.ToString

        ' A stays 0 unless the total is positive. Tag is taken as a total that includes this
        ' account, so it is reduced by this account's total: Tag 300 and a total of 120 show 180
        ' for the other accounts.
        If lbltotalVenta.Text > 0 Then A = lbltotalVenta.Text

        Acc = 0
        If IsNumeric(lbllaotra.Tag) Then Acc = lbllaotra.Tag

        If Acc > 0 Then Acc = Acc - A

        lbllaotra.Text = My_Formati(Acc, decTot, 1)

        'Actualizacion de Cuenta
        If Val(lblcuenta.Text) > 0 Then
            ' Account numbers start at 1 and cuentasAct starts at 0, so account 1 keeps its total
            ' in element 0.
            cuentasAct(Val(lblcuenta.Text - 1)) = lbltotalVenta.Text
            RefreshCuentasData()
        End If
        '********************************************************

    End Sub

    ''' <summary>
    ''' Replaces the stored lines of zero-based account ncuenta of table ante with the rows of
    ''' dbcuenta. The type letter in lbltipo picks ltipoi: M gives 0, B 1, D 3 and any other letter
    ''' 2. If the delete fails nothing is written and False is returned; after a successful delete
    ''' the result is True whatever each AddProdenPlaces call returned.
    ''' </summary>
    Friend Function GuardarDatosMesas(ante As Int16, ncuenta As Integer) As Boolean

        Dim ii, kk, lla As Integer

        If Strings.Left(lbltipo.Text, 1) = "M" Then
            lla = 0
        ElseIf Strings.Left(lbltipo.Text, 1) = "B" Then
            lla = 1
        ElseIf Strings.Left(lbltipo.Text, 1) = "D" Then
            lla = 3
        Else
            lla = 2
        End If

        Dim borrados As String = "delete from npedido where lmesa =" & Val(ante) & " and ltipoi =" & lla & " and lcuenta =" & ncuenta & ";"

        If CrearVarios(borrados) = False Then
            Return False
        End If

        For ii = 0 To dbcuenta.Rows.Count - 1 Step 1

            ' Each row passes its 16 columns, with columns 8 and 10 through Val, plus YoSoy and
            ' the form's current service and discount percents, so those percents are stored with
            ' every line.
            If AddProdenPlaces(ante, lla, ncuenta, dbcuenta.Item(0, ii).Value, dbcuenta.Item(1, ii).Value, dbcuenta.Item(2, ii).Value, dbcuenta.Item(3, ii).Value, dbcuenta.Item(4, ii).Value, dbcuenta.Item(5, ii).Value, dbcuenta.Item(6, ii).Value, dbcuenta.Item(7, ii).Value, Val(dbcuenta.Item(8, ii).Value), dbcuenta.Item(9, ii).Value, Val(dbcuenta.Item(10, ii).Value), dbcuenta.Item(11, ii).Value, dbcuenta.Item(12, ii).Value, dbcuenta.Item(13, ii).Value, dbcuenta.Item(14, ii).Value, YoSoy, dbcuenta.Item(15, ii).Value, lblmiserv.Text, lblmidesc.Text) = True Then
                kk = kk + 1
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Deletes the stored lines of every account of table ante under the type in lbltipo, with the
    ''' same letter-to-ltipoi mapping as GuardarDatosMesas, and returns whether the delete ran.
    ''' </summary>
    Friend Function GkillMesa(ante As Int16) As Boolean

        Dim lla As Integer

        If Strings.Left(lbltipo.Text, 1) = "M" Then
            lla = 0
        ElseIf Strings.Left(lbltipo.Text, 1) = "B" Then
            lla = 1
        ElseIf Strings.Left(lbltipo.Text, 1) = "D" Then
            lla = 3
        Else
            lla = 2
        End If

        Dim borrados As String = "delete from npedido where lmesa =" & Val(ante) & " and ltipoi =" & lla & ";"

        If CrearVarios(borrados) = True Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Appends a tab-separated record for quantity canti of the line at row lugar of objtt to a log
    ''' named by the month and year of the cash date on main, so each month gets its own file. The
    ''' amount written is canti times column 3. Any failure while opening or writing returns False.
    ''' </summary>
    Friend Function InforMarDev(objtt As DataGridView, lugar As Short, canti As Double) As Boolean

        Dim mestt As Date = eformatTime(main.lblfecaja.Text)
        ' The month is zero-padded to two digits, so month 3 gives "03-" followed by the year.
        Dim mest As String = Format(mestt.Month, "00") & "-" & mestt.Year

        Dim log As String = RGlobaL & Empfolder & "Data\PMi-DEV" & mest & ".Res"

        Try

            Dim m1 As String
            FileOpen(1, log, OpenMode.Append)

            ' The user recorded is UserOnline when DevAceptada is set, otherwise UsuarioDiario.
            If DevAceptada = True Then
                m1 = UserOnline
            Else
                m1 = UsuarioDiario
            End If

            PrintLine(1, "*" & main.lblfecaja.Text & vbTab & main.lblhora.Text & vbTab & canti & vbTab & objtt.Item(1, lugar).Value & vbTab & objtt.Item(2, lugar).Value & vbTab & objtt.Item(3, lugar).Value & vbTab & canti * objtt.Item(3, lugar).Value & vbTab & lbltipo.Text & " " & lbltable.Text & vbTab & lblcuenta.Text & vbTab & m1 & vbTab & lblmesname.Text & vbTab & YoSoy & vbTab & UsuarioWin)
            FileClose(1)
            Return True
        Catch ex As Exception
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Saves the width of each dbcuenta column, one per line in column order, to a local file,
    ''' overwriting it; any error just leaves the method.
    ''' </summary>
    Private Sub Local_Cierra()

        Try
            FileOpen(1, RLocaL & "B2S1LI" & ".DAT", OpenMode.Output)
            For z = 0 To dbcuenta.Columns.Count - 1 Step 1
                PrintLine(1, dbcuenta.Columns.Item(z).Width)
            Next z
            FileClose(1)
        Catch ex As Exception
            Exit Sub
        Finally
            FileClose(1)
        End Try

    End Sub
End Class
