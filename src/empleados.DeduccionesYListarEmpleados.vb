' Computes deduction amounts for the employee form from the salary and charge totals shown on
' screen. It counts the Mondays in a month so monthly figures can be split into weekly ones,
' filters keystrokes in the salary and percentage boxes, and fills the employee grid from the
' MySQL employes table. RET_CALCULO reads txtsueldo, lbltotalcargosr, txtacumulamonth, cmbperiodo
' and chkdivide directly, so those controls must hold numeric text or a known period name before
' it runs. QUANTYmONDAY turns a monthly amount into a per-week one in both RET_CALCULO branches.
' Listar_Empleados opens and closes its own connection on each call, reuses the shared myCommand
' and myAdapter, and replaces myData.
Imports MySql.Data.MySqlClient
Partial Public Class empleados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns one deduction for the selected pay period. ETIPE picks the base amount: 1 is salary
    ''' times EFACT percent, 2 is a fixed 3 percent of salary, 3 is the weekly salary (salary*12/52)
    ''' times EFACT percent times the Mondays in deldate's month, and 4 starts at zero and marks the
    ''' charge-based case. Any other value also leaves zero. Texts are converted to Double
    ''' implicitly, so non-numeric text throws InvalidCastException.
    ''' </summary>
    Private Function RET_CALCULO(ETIPE As Short, EFACT As Double, EMULTIPLO As Double) As Double
        Dim con_quincena As Boolean = False
        Dim REsul As Double
        ' GoTo Jump skips the remaining type checks once a base is set. Example with salary 1000,
        ' EFACT 10 and decTot 2: REsul becomes 100.
        If ETIPE = 1 Then REsul = Math.Round((txtsueldo.Text * EFACT / 100), decTot) : GoTo Jump '' NETO
        If ETIPE = 2 Then REsul = Math.Round((txtsueldo.Text * 3 / 100), decTot) : GoTo Jump '' IMSS
        ' Example: salary 1200, EFACT 10 and a month with 4 Mondays give 1200*12/52 = 276.923,
        ' times 0.1 = 27.692, times 4 = 110.77.
        If ETIPE = 3 Then REsul = Math.Round(((txtsueldo.Text * 12 / 52) * (EFACT / 100)) * QUANTYmONDAY(deldate.Text), decTot) : GoTo Jump '' VACACIONES
        ' Type 4 falls through into Jump with a zero base; its amount is computed below from
        ' lbltotalcargosr instead of the salary.
        If ETIPE = 4 Then REsul = 0 : con_quincena = True '' QUINCEna
Jump:
        Dim cuanto As Double
        If (chkdivide.CheckState = CheckState.Checked) Then
            If (con_quincena = True) Then
                If cmbperiodo.Text = "Mensual" Then ''Se calcula primera y segunda quincena juntas
                    ' For type 4 the percent applies to the charge total on the label, e.g.
                    ' charges of 2000 at EFACT 5 give 100.
                    REsul = Math.Round(lbltotalcargosr.Text * EFACT / 100, decTot) : cuanto = Math.Round(REsul, decTot)
                ElseIf cmbperiodo.Text = "Quincenal" Then '' Se divide cada mitad
                    Dim parte1 As Double, parte2 As Double
                    parte1 = Math.Round(txtsueldo.Text / 2, decTot)
                    ' parte2 is the charge total minus half the salary, so parte1 + parte2 comes
                    ' back to the charge total apart from rounding; the percent is then taken of
                    ' that sum.
                    parte2 = Math.Round(lbltotalcargosr.Text - parte1, decTot)
                    REsul = Math.Round((parte1 + parte2) * EFACT / 100, decTot) : cuanto = Math.Round(REsul, decTot)
                ElseIf cmbperiodo.Text = "Semanal" Then '' Se divide cada mitad
                    Dim parte1 As Double, parte2 As Double
                    ' Same as the Quincenal case, but the first part is the salary divided by the
                    ' Mondays in the month rather than by 2.
                    parte1 = Math.Round((txtsueldo.Text / QUANTYmONDAY(deldate.Text)), decTot)
                    parte2 = Math.Round((lbltotalcargosr.Text - parte1), decTot)
                    REsul = Math.Round((parte1 + parte2) * EFACT / 100, decTot) : cuanto = Math.Round(REsul, decTot)
                End If
            Else
                If cmbperiodo.Text = "Mensual" Then cuanto = Math.Round(REsul, decTot)
                ' Non-charge types are spread over the period: with REsul 100, Quincenal yields 50
                ' and Semanal in a 4-Monday month yields 25.
                If cmbperiodo.Text = "Quincenal" Then cuanto = Math.Round((REsul / 2), decTot)
                If cmbperiodo.Text = "Semanal" Then cuanto = Math.Round((REsul / QUANTYmONDAY(deldate.Text)), decTot)
            End If
        Else
            If TodoPal_Ultimo() = True Then
                If (con_quincena = True) Then
                    If cmbperiodo.Text = "Mensual" Then
                        REsul = Math.Round(lbltotalcargosr.Text * EFACT / 100, decTot) : cuanto = Math.Round(REsul, decTot)
                    ElseIf cmbperiodo.Text = "Quincenal" Then
                        ' Quincenal and Semanal add the amount in txtacumulamonth to the charge
                        ' total before applying the percent, e.g. 1000 plus 800 at EFACT 5 gives
                        ' 90.
                        REsul = Math.Round(((CDbl(lbltotalcargosr.Text) + CDbl(txtacumulamonth.Text)) * EFACT / 100), decTot) : cuanto = Math.Round(REsul, decTot)
                    ElseIf cmbperiodo.Text = "Semanal" Then
                        REsul = Math.Round(((CDbl(lbltotalcargosr.Text) + CDbl(txtacumulamonth.Text)) * EFACT / 100), decTot) : cuanto = Math.Round(REsul, decTot)
                    End If
                Else
                    ' Here the full base is returned for every period, with no division.
                    If cmbperiodo.Text = "Mensual" Then cuanto = Math.Round(REsul, decTot)
                    If cmbperiodo.Text = "Quincenal" Then cuanto = Math.Round(REsul, decTot)
                    If cmbperiodo.Text = "Semanal" Then cuanto = Math.Round(REsul, decTot)
                End If
            End If
        End If
        Return cuanto
    End Function
    ''' <summary>
    ''' Counts the Mondays in the month of the given date string. CDate parses with the current
    ''' culture and throws if the text is not a date. Example: a 31-day month beginning on a Monday
    ''' has Mondays on days 1, 8, 15, 22 and 29, giving 5; the result is always 4 or 5.
    ''' </summary>
    Public Shared Function QUANTYmONDAY(ByVal mideldat As String) As Integer
        Dim total As Integer
        Dim date1 As Date = CDate(mideldat)
        Dim fin As Integer = date1.Month, kday As Date
        total = 0 : Dim PRIMERA_DIA As New Date(date1.Year, fin, 1)
        ' Advances to the first Monday, at most six days past the 1st.
        While (PRIMERA_DIA.DayOfWeek <> DayOfWeek.Monday)
            PRIMERA_DIA = PRIMERA_DIA.AddDays(1)
        End While
        ' Six weekly steps are enough, since the loop exits at the first Monday that falls in the
        ' next month.
        For x As Integer = 0 To 5
            kday = PRIMERA_DIA.AddDays(x * 7)
            If (kday.Month = fin) Then total += 1 Else Exit For
        Next
        Return total
    End Function
    ''' <summary>
    ''' Filters salary input: . and , are first passed through Cambiadecimales, then only digits,
    ''' backspace, Enter, comma and period are kept, and any other character is replaced so it is
    ''' not typed. Enter then moves focus to ndiasxsemana.
    ''' </summary>
    Private Sub txs1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtsueldobase.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8), ChrW(Keys.Return), ",", "."
            Case Else : e.KeyChar = ""
        End Select
        If (e.KeyChar = Chr(13)) Then ndiasxsemana.Focus()
    End Sub

#Region "VALIDACION DE PORCENTAJES"
    ''' <summary>
    ''' Each of the sixteen txp and txa handlers in this region applies the same filter as the
    ''' salary box, without the Enter focus jump; any change to the allowed characters must be
    ''' repeated in each one.
    ''' </summary>
    Private Sub txp1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txp1.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8), ChrW(Keys.Return), ",", "."
            Case Else : e.KeyChar = ""
        End Select
    End Sub
    Private Sub txa1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txa1.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8), ChrW(Keys.Return), ",", "."
            Case Else : e.KeyChar = ""
        End Select
    End Sub
    Private Sub txp2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txp2.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8), ChrW(Keys.Return), ",", "."
            Case Else : e.KeyChar = ""
        End Select
    End Sub
    Private Sub txa2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txa2.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8), ChrW(Keys.Return), ",", "."
            Case Else : e.KeyChar = ""
        End Select
    End Sub
    Private Sub txp3_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txp3.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8), ChrW(Keys.Return), ",", "."
            Case Else : e.KeyChar = ""
        End Select
    End Sub
    Private Sub txa3_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txa3.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8), ChrW(Keys.Return), ",", "."
            Case Else : e.KeyChar = ""
        End Select
    End Sub
    Private Sub txp4_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txp4.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8), ChrW(Keys.Return), ",", "."
            Case Else : e.KeyChar = ""
        End Select
    End Sub
    Private Sub txa4_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txa4.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8), ChrW(Keys.Return), ",", "."
            Case Else : e.KeyChar = ""
        End Select
    End Sub
    Private Sub txp5_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txp5.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8), ChrW(Keys.Return), ",", "."
            Case Else : e.KeyChar = ""
        End Select
    End Sub
    Private Sub txa5_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txa5.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8), ChrW(Keys.Return), ",", "."
            Case Else : e.KeyChar = ""
        End Select
    End Sub
    Private Sub txp6_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txp6.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8), ChrW(Keys.Return), ",", "."
            Case Else : e.KeyChar = ""
        End Select
    End Sub
    Private Sub txa6_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txa6.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8), ChrW(Keys.Return), ",", "."
            Case Else : e.KeyChar = ""
        End Select
    End Sub
    Private Sub txp7_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txp7.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8), ChrW(Keys.Return), ",", "."
            Case Else : e.KeyChar = ""
        End Select
    End Sub
    Private Sub txa7_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txa7.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8), ChrW(Keys.Return), ",", "."
            Case Else : e.KeyChar = ""
        End Select
    End Sub
    Private Sub txp8_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txp8.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8), ChrW(Keys.Return), ",", "."
            Case Else : e.KeyChar = ""
        End Select
    End Sub
    Private Sub txa8_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txa8.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8), ChrW(Keys.Return), ",", "."
            Case Else : e.KeyChar = ""
        End Select
    End Sub
#End Region

    Private Sub txtnombre_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtnombre.KeyPress
        ' Enter moves focus to txtrif.
        If (e.KeyChar = Chr(13)) Then txtrif.Focus()
    End Sub

#Region "credito"

#Region "FUNCIONES"
    ''' <summary>
    ''' Rebuilds the employee grid and returns True only when at least one employee was listed. It
    ''' returns False when the connection fails, when nothing matches or when the query throws.
    ''' </summary>
    Private Function Listar_Empleados(ByVal bfindo As String) As Boolean
        ' Clearing columns as well as rows lets repeated searches rebuild the headers without
        ' duplicates, and picks up the current IDpais and Mone captions.
        db1.Columns.Clear() : db1.Rows.Clear()
        db1.Columns.Add(0, IDpais.ToString) : db1.Columns.Add(1, "Nombre") : db1.Columns.Add(2, "Teléfono")
        db1.Columns.Add(3, "Sueldo Mensual " & Mone.ToString) : db1.Columns.Add(4, "Periodo de Pago") : db1.Columns.Add(5, "Periodo Actual")
        db1.Columns.Add(6, "Fecha Ult. Pago") : db1.Columns.Add(7, "Ultimo Pago x " & Mone.ToString)
        db1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(0).Width = 80 : db1.Columns(1).Width = 180 : db1.Columns(3).Width = 100
        db1.Columns(4).Width = 100 : db1.Columns(5).Width = 100
        ' ConectaLe leaves the connection in CoN, which is closed on both the success path and the
        ' exception path below.
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return False
        Dim Cond As String = ""
        ' An empty search lists every employee. Otherwise a parameterised LIKE with a trailing %
        ' matches names that start with the text, e.g. 'AN' finds 'ANA' and 'ANDRES'.
        If bfindo <> "" Then Cond = " where emnombre like @bfindo"
        myData = New DataTable : myCommand.Connection = CoN
        myCommand.CommandText = "select emnombre,emrif,emtelefono,emsueldobase,emdeudaactual,emperiod,emperi1,emfechacobro,emafavor from employes" & Cond & " order by emnombre asc;"
        ' Parameters are cleared because myCommand is shared and may still carry parameters from
        ' an earlier query.
        myCommand.Parameters.Clear()
        If bfindo <> "" Then myCommand.Parameters.AddWithValue("@bfindo", bfindo & "%")
        Try
            myAdapter.SelectCommand = myCommand : myAdapter.Fill(myData) : db1.Rows.Clear()
            Dim numar As Integer = 0
            If myData.Rows.Count > 0 Then
                For co As Integer = 0 To myData.Rows.Count - 1
                    ' Column 0 shows emrif under the IDpais caption. The salary and last payment
                    ' go through Reemplazardecimales and CDbl before My_Formati, so a value that
                    ' cannot be converted sends control to the Catch, which returns False.
                    db1.Rows.Add(myData.Rows(co)("emrif").ToString, myData.Rows(co)("emnombre").ToString.ToUpper, myData.Rows(co)("emtelefono").ToString, _
                                 My_Formati(CDbl(Reemplazardecimales(myData.Rows(co)("emsueldobase").ToString)), decTot, 1), myData.Rows(co)("emperiod").ToString, _
                                 myData.Rows(co)("emperi1").ToString, myData.Rows(co)("emfechacobro").ToString, My_Formati(CDbl(Reemplazardecimales(myData.Rows(co)("emafavor").ToString)), decTot, 1))
                    numar += 1
                Next
            End If
            ' The number shown is the count of rows listed, not a sum of salaries.
            lbltotalsueldosre.Text = numar
            Call CN_Close(CoN) : If numar > 0 Then Return True Else Return False
        Catch ex As Exception
            Call CN_Close(CoN) : Return False
        End Try
    End Function
#End Region
#End Region

End Class
