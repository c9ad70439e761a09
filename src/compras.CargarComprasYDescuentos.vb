' Loads purchase records from the lista_compras table into the Dbcompra grid for a chosen period
' and application status, and handles keyboard entry and validation on the form's header fields.
' CargarCompras rebuilds the grid's columns and turns the period option and one or two date
' strings into a WHERE clause with @fecha1/@fecha2 parameters. It then fills a DataTable through
' the myCommand, myAdapter, myData and CoN fields, copies each row into the grid and calls
' SumarHistoricos. The key handlers move focus on Enter from txtnumfac through the control,
' discount and surcharge boxes to btnfinpaso1. The numeric boxes reject other characters and fall
' back to 0 when left holding non-numeric text.
Partial Public Class compras
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after a load without exception; a failed ConectaLe call or a caught
    ''' exception leaves the default False. fecha1 and fecha2 are expected in the same
    ''' fixed-position layout as buy_fechaa, month-first or day-first as EF_fechas reports.
    ''' </summary>
    Private Function CargarCompras(ByVal fecha1 As String, ByVal fecha2 As String, ByVal MyOpcion1 As String, ByVal MyCriterio1 As String, Optional ByVal ClearRows As Boolean = False) As Boolean
        Dim SQL2 As String
        Dim SqlConsul As String
        Dim SqlFecha1 As String
        Dim SqlFecha2 As String = ""
        Dim fil As Integer
        ' Columns are dropped and recreated on each call, so these 40 headers must stay in the
        ' same order as the values passed to Rows.Add below, which are matched by position.
        Dbcompra.Columns.Clear()
        Dbcompra.Columns.Add(0, "Referencia")
        Dbcompra.Columns.Add(1, "Fecha")
        Dbcompra.Columns.Add(2, "Documento")
        Dbcompra.Columns.Add(3, "Control")
        Dbcompra.Columns.Add(4, "ID Pro")
        Dbcompra.Columns.Add(5, "Proveedor")
        ' Column 6 and the headers of columns 15 and 16 take their text from IDpais, IVApais and
        ' Mone at load time.
        Dbcompra.Columns.Add(6, IDpais.ToString)
        Dbcompra.Columns.Add(7, "Vencimiento")
        Dbcompra.Columns.Add(8, "Moneda")
        Dbcompra.Columns.Add(9, "% Dcto")
        Dbcompra.Columns.Add(10, "% Dcto")
        Dbcompra.Columns.Add(11, "% Dcto")
        Dbcompra.Columns.Add(12, "% Recg")
        Dbcompra.Columns.Add(13, "Estado")
        Dbcompra.Columns.Add(14, "Aplicada")
        Dbcompra.Columns.Add(15, "C/" + IVApais.ToString)
        Dbcompra.Columns.Add(16, "Total " + Mone.ToString)
        Dbcompra.Columns.Add(17, "Usuario")
        Dbcompra.Columns.Add(18, "Equipo")
        Dbcompra.Columns.Add(19, "Tipo Doc")
        Dbcompra.Columns.Add(20, "Ambito")
        Dbcompra.Columns.Add(21, "Monto Base")
        Dbcompra.Columns.Add(22, "Flete1")
        Dbcompra.Columns.Add(23, "Flete2")
        Dbcompra.Columns.Add(24, "Flete3")
        Dbcompra.Columns.Add(25, "Flete4")
        Dbcompra.Columns.Add(26, "Flete5")
        Dbcompra.Columns.Add(27, "Flete6")
        Dbcompra.Columns.Add(28, "Flete7")
        Dbcompra.Columns.Add(29, "Flete8")
        Dbcompra.Columns.Add(30, "S Tipo")
        Dbcompra.Columns.Add(31, "Doc. Afec")
        Dbcompra.Columns.Add(32, "Fecha Aplica")
        Dbcompra.Columns.Add(33, "Decsuento G")
        Dbcompra.Columns.Add(34, "Imp. Fl/ga1")
        Dbcompra.Columns.Add(35, "Imp. Fl/ga2")
        Dbcompra.Columns.Add(36, "Enterprise")
        Dbcompra.Columns.Add(37, "ID Enterprise")
        Dbcompra.Columns.Add(38, "P. Indirets")
        Dbcompra.Columns.Add(39, "P. Vacio")

        Dbcompra.Columns.Item(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
        Dbcompra.Columns.Item(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcompra.Columns.Item(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' lbl26 gets "2" when blank, before any query runs.
        If lbl26.Text = "" Then lbl26.Text = "2"
        SQL2 = "buy_fechaa =@fecha1"
        SqlFecha1 = fecha1
        ' buy_fechaa is compared as text, so each period matches substrings of it; the clause and
        ' the parameter values built here must cut the same character positions.
        If MyOpcion1 = "HOY" Or MyOpcion1 = "AYER" Or MyOpcion1 = "EL DIA" Then
            SQL2 = "buy_fechaa =@fecha1"
            SqlFecha1 = fecha1
        ElseIf MyOpcion1 = "MES ACTUAL" Or MyOpcion1 = "MES ANTERIOR" Or MyOpcion1 = "MES" Then
            ' In month-first layout, month (characters 1–2) and year (7–10) are matched
            ' separately, e.g. "03/15/2024" gives @fecha1 "03" and @fecha2 "2024"; in day-first
            ' layout the seven characters from position 4 are matched at once, e.g. "15/03/2024"
            ' gives "03/2024".
            If EF_fechas(fecha1) = True Then
                SQL2 = "substring(buy_fechaa,1,2)=@fecha1 and substring(buy_fechaa,7,4)=@fecha2"
                SqlFecha1 = Strings.Left(fecha1, 2)
                SqlFecha2 = Mid(fecha1, 7, 4)
            Else
                SQL2 = "substring(buy_fechaa,4,7)=@fecha1"
                SqlFecha1 = Mid(fecha1, 4, 7)
            End If
        ElseIf MyOpcion1 = "AÑO ACTUAL" Or MyOpcion1 = "AÑO ANTERIOR" Then
            ' Mid and SQL substring both stop at the end of the string, so a length of 11 from
            ' position 7 yields just the year, e.g. "2024".
            SQL2 = "substring(buy_fechaa,7,11)=@fecha1"
            SqlFecha1 = Mid(fecha1, 7, 11)
        ElseIf MyOpcion1 = "POR RANGO" Then
            ' Both range ends and the stored date are rearranged into yyyy/MM/dd so BETWEEN
            ' compares text in date order; "03/15/2024" in month-first layout and "15/03/2024" in
            ' day-first layout both become "2024/03/15".
            If EF_fechas(fecha1) = True Then
                SQL2 = " CONCAT(substring(buy_fechaa,7,4),'/',substring(buy_fechaa,1,2),'/',substring(buy_fechaa,4,2)) BETWEEN @fecha1 and @fecha2"
                SqlFecha1 = Mid(fecha1, 7, 4) & "/" & Mid(fecha1, 1, 2) & "/" & Mid(fecha1, 4, 2)
                SqlFecha2 = Mid(fecha2, 7, 4) & "/" & Mid(fecha2, 1, 2) & "/" & Mid(fecha2, 4, 2)
            Else
                SQL2 = " CONCAT(substring(buy_fechaa,7,4),'/',substring(buy_fechaa,4,2),'/',substring(buy_fechaa,1,2)) BETWEEN @fecha1 and @fecha2"
                SqlFecha1 = Mid(fecha1, 7, 4) & "/" & Mid(fecha1, 4, 2) & "/" & Mid(fecha1, 1, 2)
                SqlFecha2 = Mid(fecha2, 7, 4) & "/" & Mid(fecha2, 4, 2) & "/" & Mid(fecha2, 1, 2)
            End If
        Else
            ' An unrecognised option resets cmbmoving to "HOY" and filters on the exact day in
            ' fecha1.
            cmbmoving.Text = "HOY"
            SQL2 = "buy_fechaa =@fecha1"
            SqlFecha1 = fecha1
        End If
        tl1.Text = ""
        ' SqlConsul starts with "and" because it is appended straight after the date clause.
        ' MyCriterio1 is a string compared with numbers, so "0" selects purchases marked 'Sin
        ' Aplicar', "1" those marked 'Aplicada' and any other number adds no status filter.
        Select Case MyCriterio1
            Case 0
                SqlConsul = "and Buy_conforma ='Sin Aplicar'"
                tl1.Text = "Todas las compras sin Aplicar"
            Case 1
                SqlConsul = "and Buy_conforma ='Aplicada'"
                tl1.Text = "Todas las compras Aplicadas"
            Case Else
                SqlConsul = ""
                tl1.Text = "Todas las compras"
        End Select
        Dbcompra.Columns.Item(0).Width = 100
        Dbcompra.Columns.Item(1).Width = 80
        Dbcompra.Columns.Item(2).Width = 80
        Dbcompra.Columns.Item(3).Width = 80
        Dbcompra.Columns.Item(4).Width = 40
        Dbcompra.Columns.Item(5).Width = 200
        Dbcompra.Columns.Item(6).Width = 80
        Dbcompra.Columns.Item(7).Width = 70
        Dbcompra.Columns.Item(8).Width = 200
        pb1.Value = 0
        ' Without a connection the function exits before querying and returns False.
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Exit Function
        End If
        myData = New DataTable
        myCommand.Connection = CoN
        pb1.Value = 0
        myCommand.CommandText = "select buy_codigo,buy_fecha,buy_fechaa,buy_doc,buy_ambito,buy_numerof,buy_ncontrol,buy_idprov,buy_provnombre,buy_provrif,buy_fechavence,Buy_moneda,Buy_desc1,Buy_desc2,Buy_desc3,Buy_desc4,Buy_desc5,Buy_baseA1,Buy_flete1,Buy_flete2,Buy_flete3,Buy_flete4,Buy_flete5,Buy_flete6,Buy_flete7,Buy_flete8,Buy_status,Buy_cif,Buy_tot1,Buy_baseimport,Buy_baseivaimport,buy_enterprise,buy_IDenter,Buy_conforma,buy_calcul,Buy_total,buy_usuario,buy_equipo,buy_tipo,buy_numeroafec,Buy_indirects,Buy_indifined from lista_compras where " & SQL2 & " " & SqlConsul & " Order By buy_fecha Desc;"
        myCommand.Parameters.Clear()
        ' @fecha2 is bound on every call, as an empty string when the chosen clause does not use
        ' it.
        myCommand.Parameters.AddWithValue("@fecha1", SqlFecha1)
        myCommand.Parameters.AddWithValue("@fecha2", SqlFecha2)
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            ' Parameters are cleared after the fill so the next use of myCommand starts without
            ' them.
            myCommand.Parameters.Clear()
            Dbcompra.Rows.Clear()
            ' pb1 counts rows: its value runs from 0 to count − 1 inside the loop and is reset to
            ' 0 afterwards.
            pb1.Maximum = myData.Rows.Count
            If myData.Rows.Count > 0 Then
                Dim Recor As Integer = 0
                For fil = Recor To myData.Rows.Count - 1
                    ' Values are positional against the headers above: desc1–desc4 fill columns
                    ' 9–12 (the fourth under "% Recg"), desc5 goes to column 33, Buy_tipo goes
                    ' through Val so non-numeric text shows as 0, and money fields go through
                    ' Reemplazardecimales before display.
                    Dbcompra.Rows.Add(myData.Rows(fil).Item("buy_codigo").ToString, myData.Rows(fil).Item("buy_fecha").ToString, myData.Rows(fil).Item("buy_numerof").ToString, myData.Rows(fil).Item("buy_ncontrol").ToString, myData.Rows(fil).Item("buy_idprov").ToString, myData.Rows(fil).Item("buy_provnombre").ToString, myData.Rows(fil).Item("buy_provrif").ToString, myData.Rows(fil).Item("buy_fechavence").ToString, myData.Rows(fil).Item("Buy_moneda").ToString, myData.Rows(fil).Item("Buy_desc1").ToString, myData.Rows(fil).Item("Buy_desc2").ToString, myData.Rows(fil).Item("Buy_desc3").ToString, myData.Rows(fil).Item("Buy_desc4").ToString, myData.Rows(fil).Item("Buy_status").ToString, myData.Rows(fil).Item("Buy_conforma").ToString, myData.Rows(fil).Item("buy_calcul").ToString, Reemplazardecimales(myData.Rows(fil).Item("Buy_total").ToString), myData.Rows(fil).Item("Buy_usuario").ToString, myData.Rows(fil).Item("Buy_equipo").ToString, myData.Rows(fil).Item("Buy_doc").ToString, myData.Rows(fil).Item("Buy_ambito").ToString, Reemplazardecimales(myData.Rows(fil).Item("Buy_basea1").ToString), Reemplazardecimales(myData.Rows(fil).Item("Buy_flete1").ToString), Reemplazardecimales(myData.Rows(fil).Item("Buy_flete2").ToString), Reemplazardecimales(myData.Rows(fil).Item("Buy_flete3").ToString), Reemplazardecimales(myData.Rows(fil).Item("Buy_flete4").ToString), Reemplazardecimales(myData.Rows(fil).Item("Buy_flete5").ToString), Reemplazardecimales(myData.Rows(fil).Item("Buy_flete6").ToString), Reemplazardecimales(myData.Rows(fil).Item("Buy_flete7").ToString), Reemplazardecimales(myData.Rows(fil).Item("Buy_flete8").ToString), Val(myData.Rows(fil).Item("Buy_tipo").ToString), myData.Rows(fil).Item("Buy_numeroafec").ToString, myData.Rows(fil).Item("Buy_fechaa").ToString, myData.Rows(fil).Item("Buy_desc5").ToString, Reemplazardecimales(myData.Rows(fil).Item("Buy_cif").ToString), Reemplazardecimales(myData.Rows(fil).Item("Buy_tot1").ToString), myData.Rows(fil).Item("buy_enterprise").ToString, myData.Rows(fil).Item("buy_IDenter").ToString, myData.Rows(fil).Item("Buy_indirects").ToString, myData.Rows(fil).Item("Buy_indifined").ToString)
                    pb1.Value = fil
                    ' Cells 0–2 of the row at RowCount − 1 are painted white when Buy_conforma is
                    ' "Aplicada" and light blue for any other value.
                    If myData.Rows(fil).Item("Buy_conforma").ToString = "Aplicada" Then
                        Me.Dbcompra.Item(0, Dbcompra.RowCount - 1).Style.BackColor = System.Drawing.Color.White
                        Me.Dbcompra.Item(1, Dbcompra.RowCount - 1).Style.BackColor = System.Drawing.Color.White
                        Me.Dbcompra.Item(2, Dbcompra.RowCount - 1).Style.BackColor = System.Drawing.Color.White
                    Else
                        Me.Dbcompra.Item(0, Dbcompra.RowCount - 1).Style.BackColor = System.Drawing.Color.LightBlue
                        Me.Dbcompra.Item(1, Dbcompra.RowCount - 1).Style.BackColor = System.Drawing.Color.LightBlue
                        Me.Dbcompra.Item(2, Dbcompra.RowCount - 1).Style.BackColor = System.Drawing.Color.LightBlue
                    End If
                Next fil
                pb1.Value = 0
            End If
            ' SumarHistoricos runs only after a load with no error. Any exception closes the
            ' connection and is shown to the user; the grid can still be left partly filled.
            CN_Close(CoN)
            SumarHistoricos()
            Return True
        Catch mEx As Exception
            ' The message is shown and the function ends without a Return, so the caller gets
            ' False.
            CN_Close(CoN)
            MsgBox(mEx.Message)
        End Try
    End Function

    ''' <summary>
    ''' Runs on every Checked change of rbcre, in either direction, and re-enables txtvence.
    ''' </summary>
    Private Sub rbcre_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbcre.CheckedChanged
        txtvence.Enabled = True
        txtemite.Focus()
    End Sub
    ''' <summary>
    ''' Copies the txtemite date into txtvence and locks it so the two stay equal; this also runs
    ''' when Rbcont becomes unchecked, since the handler does not test Checked.
    ''' </summary>
    Private Sub Rbcont_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rbcont.CheckedChanged
        txtvence.Value = txtemite.Value
        txtvence.Enabled = False
        txtemite.Focus()
    End Sub
    ''' <summary>
    ''' Enter moves focus in entry order: txtnumfac, txtcontrol, then txtna when it is enabled,
    ''' otherwise straight to txtdesc1.
    ''' </summary>
    Private Sub txtnumfac_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtnumfac.KeyPress
        If e.KeyChar = Chr(13) Then txtcontrol.Focus()
    End Sub
    Private Sub txtna_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtna.KeyPress
        If e.KeyChar = Chr(13) Then txtdesc1.Focus()
    End Sub
    Private Sub txtcontrol_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtcontrol.KeyPress
        ' Single-line If: the Else belongs to the inner test, so keys other than Enter do nothing
        ' here.
        If e.KeyChar = Chr(13) Then If txtna.Enabled = True Then txtna.Focus() Else txtdesc1.Focus()
    End Sub
    Private Sub txtdesc1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtdesc1.KeyPress
        ' A typed separator is passed to Cambiadecimales and its numeric result turned back into a
        ' character, so either key yields whatever separator that function returns. Digits,
        ' Backspace, Enter and both separators then pass; any other key becomes Chr(0), which
        ' discards it.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter)
            Case ",", "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
        ' Enter passes the filter, so it reaches this check and moves focus to txtdesc2.
        If e.KeyChar = Chr(13) Then txtdesc2.Focus()
    End Sub
    Private Sub txtdesc1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdesc1.LostFocus
        ' The key filter does not limit how many separators are typed, so text such as a lone
        ' separator, or an empty box, is replaced by 0 when focus leaves.
        If IsNumeric(txtdesc1.Text) = False Then txtdesc1.Text = 0
    End Sub
    Private Sub txtdesc2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtdesc2.KeyPress
        ' Same filter as txtdesc1; Enter moves on to txtdesc3.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter)
            Case ",", "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then txtdesc3.Focus()
    End Sub
    Private Sub txtdesc2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdesc2.LostFocus
        If IsNumeric(txtdesc2.Text) = False Then txtdesc2.Text = 0
    End Sub
    Private Sub txtdesc3_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtdesc3.KeyPress
        ' Same filter as txtdesc1; Enter moves on to txtrec.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter)
            Case ",", "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then txtrec.Focus()
    End Sub
    Private Sub txtdesc3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdesc3.LostFocus
        If IsNumeric(txtdesc3.Text) = False Then txtdesc3.Text = 0
    End Sub
    Private Sub txtrec_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtrec.KeyPress
        ' Same filter as the discount boxes; putting the period in the first case rather than the
        ' second changes nothing, as both branches accept the key. Enter moves focus to
        ' btnfinpaso1.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter), "."
            Case ","
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then btnfinpaso1.Focus()
    End Sub
    Private Sub txtrec_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtrec.LostFocus
        ' Same fallback to 0 as the discount boxes.
        If IsNumeric(txtrec.Text) = False Then txtrec.Text = 0
    End Sub
End Class
