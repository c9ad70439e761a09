' Sets up the purchases form and the controls that choose a reporting period. On load it labels
' the amount and tax captions with the configured currencies and tax rates, then fills the period
' list and fixes both dates to the cash date held on main. It then loads the current month's
' purchases and locks product entry. The period combo, the two date pickers and seleccionar work
' as one unit: a chosen period sets date1 and date2 and enables the pickers that stay editable.
' Every date change then rebuilds the lblopcione title through seleccionar.
Imports System.Math
Imports MySql.Data.MySqlClient
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Partial Public Class compras
    Inherits System.Windows.Forms.Form

    Private Sub compras_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' LocalColumns runs before anything else. The steps after it only set label text and
        ' colours.
        LocalColumns()
        Me.Label92.BackColor = MyColorDordaBex
        Me.Label96.BackColor = MyColorDordaBex
        Me.Label140.BackColor = MyColorDordaBex
        Me.chktipoprod.BackColor = MyColorDordaBex
        Me.Label31.BackColor = MyColorDordaBex
        Me.Label124.BackColor = MyColorDordaBex
        Me.lbloldcode.BackColor = MyColorDordaBex
        Me.lblpciva.BackColor = MyColorDordaBex
        Me.Label126.BackColor = MyColorDordaBex
        Me.Label127.BackColor = MyColorDordaBex
        Me.Label128.BackColor = MyColorDordaBex
        Me.Label129.BackColor = MyColorDordaBex
        Me.Label95.BackColor = MyColorDordaBex
        Me.Label3.BackColor = MyColorDordaBex

        Me.Label51.Text = Mone.ToString
        Me.Label71.Text = Mone.ToString

        Me.lblformat.Text = Mone.ToString
        Me.lblcompran.Text = ""
        Me.cmbmoneda.Text = Mone.ToString
        Me.Label86.Text = Mone.ToString
        Me.Label88.Text = Mone.ToString
        Me.Label80.Text = Mone.ToString
        Me.Label77.Text = Mone.ToString
        Me.lblpbaserr.Text = Mone.ToString
        Me.Label19.Text = IDpais.ToString

        Me.label48.Text = "Compra Total " + Mone.ToString + " "
        Me.Label35.Text = "Tasa " + IVApais.ToString
        Me.Label44.Text = IVApais.ToString + " para Venta"
        Me.Label3.Text = ""

        If yesIva Then
            Me.lblpciva.Text = IVApais.ToString + " Incluido en Precio"
        Else
            Me.lblpciva.Text = IVApais.ToString + " No Incluido en Precio"
        End If

        Me.Label50.Text = " Base Imp " + Format(Iva1, "00.00")
        Me.Label62.Text = " Base Imp " + Format(Iva2, "00.00")
        Me.Label64.Text = " Base Imp " + Format(Iva3, "00.00")
        Me.Label166.Text = " Base Imp " + Format(Iva4, "00.00")

        Me.Label69.Text = " " + IVApais.ToString + " a: " + Format(Iva1, "00.00")
        Me.Label67.Text = " " + IVApais.ToString + " a: " + Format(Iva2, "00")
        Me.Label53.Text = " " + IVApais.ToString + " a: " + Format(Iva3, "00")
        Me.Label168.Text = " " + IVApais.ToString + " a: " + Format(Iva4, "00")

        Me.Label76.Text = "Descuentos en " + Mone.ToString + " Sobre Base Imp. " + IVApais.ToString
        Me.Label29.Text = "Dct. B.I " + IVApais.ToString + " " + Format(Iva1, "00.00")
        Me.Label63.Text = "Dct. B.I " + IVApais.ToString + " " + Format(Iva2, "00.00")
        Me.Label65.Text = "Dct. B.I " + IVApais.ToString + " " + Format(Iva3, "00.00")
        Me.Label67.Text = "Dct. B.I " + IVApais.ToString + " " + Format(Iva4, "00.00")
        Me.Label68.Text = "Dct. Exento "

        ' Clears the previous purchase's header labels and resets the progress bar, so nothing is
        ' left over from an earlier load.
        Me.lblfact1.Text = Nothing
        Me.lblfecha1.Text = Nothing
        Me.lblprov1.Text = Nothing
        Me.tl1.Text = ""
        Me.pb1.Value = 0

        date1.Text = main.lblfecaja.Text
        txtemite.Text = main.lblfecaja.Text
        txtvence.Text = main.lblfecaja.Text
        lbldigale.Text = "Total Compras " + Mone.ToString

        lblivaimporta.Text = IVApais.ToString + " a: " + Format(Iva1, "00")
        Label84.Text = Mone.ToString
        lblivaimporta2.Text = "Total " + IVApais.ToString

        Label102.Text = IVApais.ToString + " a: " + Format(Iva1, "00")
        Label111.Text = "Total(Servicio / Gasto) " + Mone.ToString
        Label94.Text = "Total Otros Servi / Gasto " + Mone.ToString
        Label112.Text = "Total Documento Import.. " + Mone.ToString
        Label130.Text = "Total Costos de Importación " + Mone.ToString
        Label119.Text = "Gran Total Costos de Importación " + Mone.ToString
        Label116.Text = "Total Gastos Nacional.. " + Mone.ToString

        InicioInforme()
        date1.Text = main.lblfecaja.Text
        date2.Text = main.lblfecaja.Text
        RadioButton4.Checked = True
        cmbmoving.Text = "MES ACTUAL"
        ' Loads purchases for the current month. Both dates equal the cash date here, so the "MES
        ' ACTUAL" argument, not the dates, stands for the whole month. The "0" and False are
        ' passed as they stand.
        CargarCompras(date1.Text, date2.Text, "MES ACTUAL", CStr(0), False)
        BloquearProdts(True)
        CalcularVmonedas()
        Me.Location = New System.Drawing.Point(4, 6)
    End Sub

    ''' <summary>
    ''' Builds the sale-price caption for a currency slot. A 1 picks Mone1 with no prefix. A 2 picks
    ''' Mone2 with a "** " prefix. Any other value, such as 0 or 3, falls back to Mone, also with
    ''' the "** " prefix.
    ''' </summary>
    Public Function Devlacosita(ByVal ilo As Integer) As String
        If ilo = 1 Then
            Return "Precio de Venta en Moneda " + Mone1.ToString
        ElseIf ilo = 2 Then
            Return "** Precio de Venta en Moneda " + Mone2.ToString
        Else
            Return "** Precio de Venta en Moneda " + Mone.ToString
        End If
    End Function

    ''' <summary>
    ''' Items.Clear keeps repeated calls from adding the nine period names twice. The seleccionar
    ''' call refreshes the title with whatever period text the combo holds at that moment.
    ''' </summary>
    Friend Sub InicioInforme()
        Me.cmbmoving.Items.Clear()
        Me.cmbmoving.Items.Add("HOY")
        Me.cmbmoving.Items.Add("AYER")
        Me.cmbmoving.Items.Add("EL DIA")
        Me.cmbmoving.Items.Add("MES ACTUAL")
        Me.cmbmoving.Items.Add("MES ANTERIOR")
        Me.cmbmoving.Items.Add("MES")
        Me.cmbmoving.Items.Add("AÑO ACTUAL")
        Me.cmbmoving.Items.Add("AÑO ANTERIOR")
        Me.cmbmoving.Items.Add("POR RANGO")
        seleccionar()
    End Sub

    Private Sub cmbmoving_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Empties the system clipboard, for every application, each time this combo gains focus.
        My.Computer.Clipboard.Clear()
    End Sub

    Private Sub cmbmoving_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Keeps Enter as typed and replaces every other key's character. Free text therefore
        ' cannot be typed into the period box.
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Enter)
            Case Else
                e.KeyChar = ""
        End Select
    End Sub

    Private Sub cmbmoving_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Both pickers start disabled. Only EL DIA and MES re-enable date1, and only POR RANGO
        ' re-enables both.
        date1.Enabled = False : date2.Enabled = False

        ' An empty selection is treated as HOY and written back, so the title code always finds a
        ' known period name.
        If cmbmoving.Text = "" Or cmbmoving.Text = "HOY" Then
            cmbmoving.Text = "HOY"
            date1.Text = main.lblfecaja.Text
            date2.Text = date1.Text
        ElseIf cmbmoving.Text = "AYER" Then
            ' CDate parses the cash date's label text with the current culture. Going back one day
            ' from the 1st of a month lands on the last day of the month before.
            date1.Text = DateAdd(DateInterval.Day, -1, CDate(main.lblfecaja.Text))
            date2.Text = date1.Text
        ElseIf cmbmoving.Text = "EL DIA" Then
            date2.Text = date1.Text
            date1.Enabled = True : date1.Focus()
        ElseIf cmbmoving.Text = "MES ACTUAL" Then
            date1.Text = main.lblfecaja.Text
            date2.Text = date1.Text
        ElseIf cmbmoving.Text = "MES ANTERIOR" Then
            ' DateAdd keeps the day inside the target month. Going back one month from the 31st of
            ' a month lands on the 30th or 31st of the month before, and from March 31 on February
            ' 28 or 29. The second step is MES ACTUAL handing date1 over to seleccionar, which
            ' turns it into a month title.
            date1.Text = DateAdd(DateInterval.Month, -1, CDate(main.lblfecaja.Text))
            date2.Text = date1.Text
        ElseIf cmbmoving.Text = "MES" Then
            date2.Text = date1.Text
            date1.Enabled = True : date1.Focus()
        ElseIf cmbmoving.Text = "AÑO ACTUAL" Then
            date1.Text = main.lblfecaja.Text
            date2.Text = date1.Text
        ElseIf cmbmoving.Text = "AÑO ANTERIOR" Then
            date1.Text = DateAdd(DateInterval.Year, -1, CDate(main.lblfecaja.Text))
            date2.Text = date1.Text
        ElseIf cmbmoving.Text = "POR RANGO" Then
            date1.Enabled = True : date2.Enabled = True
            date1.Focus()
        End If
        ' Rebuilds the title for the new dates. The picker ValueChanged handlers may already have
        ' done this, so the title can be built more than once.
        seleccionar()
    End Sub

    ''' <summary>
    ''' With chispa False, the title is prefixed "Informe de Ventas". With True, the prefix is
    ''' dropped. Text that matches no period leaves the title unchanged.
    ''' </summary>
    Private Sub seleccionar(Optional ByVal chispa As Boolean = False)
        Dim mesdetitle As DateTime = date1.Value

        If chispa = False Then
            Me.lblopcione.Tag = "Informe de Ventas"
        Else
            Me.lblopcione.Tag = ""
        End If

        If cmbmoving.Text = "HOY" Then
            Me.lblopcione.Text = lblopcione.Tag & " " & "De " & cmbmoving.Text & " (" & date1.Value & ")"
        ElseIf cmbmoving.Text = "AYER" Then
            Me.lblopcione.Text = lblopcione.Tag & " " & "De " & cmbmoving.Text & " (" & date1.Value & ")"
        ElseIf cmbmoving.Text = "EL DIA" Then
            ' "D" followed by "EL DIA" reads "DEL DIA". date2 is forced to date1 so that the
            ' single-day period has matching bounds.
            Me.lblopcione.Text = lblopcione.Tag & " " & "D" & cmbmoving.Text & " (" & date1.Value & ")"
            ' If this changes date2, its ValueChanged handler calls seleccionar again. The second
            ' pass writes the same value, which raises no event, so it goes only one level deep.
            date2.Value = date1.Value
        ElseIf cmbmoving.Text = "MES ACTUAL" Then
            ' The month and both year options show only date1's month or year. Every date inside
            ' the period gives the same title.
            Me.lblopcione.Text = lblopcione.Tag & " " & "Del Mes " & Dev_Mes(Val(mesdetitle.Month)) & " - " & mesdetitle.Year
        ElseIf cmbmoving.Text = "MES ANTERIOR" Then
            Me.lblopcione.Text = lblopcione.Tag & " " & "Del Mes " & Dev_Mes(Val(mesdetitle.Month)) & " - " & mesdetitle.Year
        ElseIf cmbmoving.Text = "MES" Then
            Me.lblopcione.Text = lblopcione.Tag & " " & "Del Mes " & Dev_Mes(Val(mesdetitle.Month)) & " - " & mesdetitle.Year
            date2.Value = date1.Value
        ElseIf cmbmoving.Text = "AÑO ACTUAL" Then
            Me.lblopcione.Text = lblopcione.Tag & " " & "Del Año " & mesdetitle.Year
        ElseIf cmbmoving.Text = "AÑO ANTERIOR" Then
            Me.lblopcione.Text = lblopcione.Tag & " " & "Del Año " & mesdetitle.Year
        ElseIf cmbmoving.Text = "POR RANGO" Then
            Me.lblopcione.Text = lblopcione.Tag & " Por Rango Desde (" & date1.Value & ") Hasta (" & date2.Value & ")"
        End If
    End Sub

    Private Sub date1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles date1.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            ' Enter moves on to date2 only when it is editable, which is the POR RANGO case.
            If date2.Enabled Then date2.Focus()
        End If
    End Sub

    Private Sub date2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles date2.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            ' Enter moves on to the add-product button only while it is enabled. BloquearProdts on
            ' load may leave it disabled.
            If btnagregaprod.Enabled Then btnagregaprod.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the title in step with a manual edit of either bound.
    ''' </summary>
    Private Sub date2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles date2.ValueChanged
        seleccionar()
    End Sub

    Private Sub date1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles date1.ValueChanged
        seleccionar()
    End Sub

End Class
