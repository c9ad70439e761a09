Imports System.IO

Public Class Libros

    ''' <summary>
    ''' Sales book (VENTAS: invoices, debit and credit notes by their date), purchase book
    ''' (lbcompras, where purchases and expenses enter the book, by their application date) and
    ''' the monthly summary of the tax owed, for the month or the year of date1. The totals stay in
    ''' lblp* (sales) and elblp* (purchases), where the management report reads them. A double
    ''' click on a document opens Corregir on it, and on an adjustable amount of the summary
    ''' opens Corregir to change it; that amount is kept in Data\Resumen[MM-yyyy].Res.
    ''' </summary>
    Private Sub Libros_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If cmbmoving.Text = "" Then cmbmoving.Text = "Mes"
        Generar(0)
    End Sub

    ''' <summary>
    ''' Rows of the summary that the user may set; the rest are worked out from the books.
    ''' </summary>
    Private ReadOnly Ajustables() As Integer = {11, 12, 14}
    ''' <summary>
    ''' Base and tax of the imports in the purchase book, for the summary.
    ''' </summary>
    Private BaseImport, IvaImport As Double

    Private Sub Generar(ByVal aviso As Integer)
        Dim desde As String = Format(date1.Value.Month, "00") & "/" & date1.Value.Year
        Dim hasta As String = desde
        UpdateTasasIva(desde)
        lbldondeE.Text = Dev_Mes(date1.Value.Month) & "-" & date1.Value.Year
        If cmbmoving.Text = "Año" Then
            desde = "01/" & date1.Value.Year
            hasta = "12/" & date1.Value.Year
            lbldondeE.Text = "Año " & date1.Value.Year
        End If
        PreparaLV(desde, hasta, aviso)
        PreparaLC(desde, hasta, aviso)
        ' The summary is a month's: a year shows its sums with no adjustments.
        Saca_el_resumenVE(IIf(cmbmoving.Text = "Mes", desde, ""), 0)
    End Sub

    Private Sub btngenerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngenerar.Click
        Generar(1)
    End Sub

    ''' <summary>
    ''' First and last day of the months desde to hasta ("MM/yyyy"), as the query takes them.
    ''' </summary>
    Private Function Rango(ByVal desde As String, ByVal hasta As String) As String()
        Dim d1 As Date = DateSerial(CInt(Strings.Right(desde, 4)), CInt(Strings.Left(desde, 2)), 1)
        Dim d2 As Date = DateSerial(CInt(Strings.Right(hasta, 4)), CInt(Strings.Left(hasta, 2)) + 1, 0)
        Return {d1.ToString("yyyy-MM-dd"), d2.ToString("yyyy-MM-dd")}
    End Function

    Private Function FechaSql(ByVal campo As String) As String
        If EF_fechas(main.lblfecaja.Text) Then Return "STR_TO_DATE(" & campo & ", '%m/%d/%Y')"
        Return "STR_TO_DATE(" & campo & ", '%d/%m/%Y')"
    End Function

    ''' <summary>
    ''' Replaces the columns of g; the figures, columns desde to hasta, align right.
    ''' </summary>
    Private Sub Columnas(ByVal g As DataGridView, ByVal nombres() As String, ByVal desde As Integer, ByVal hasta As Integer)
        g.Columns.Clear()
        For Each c As String In nombres
            g.Columns.Add(c, c)
        Next
        For i As Integer = desde To hasta
            g.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
    End Sub

    ''' <summary>
    ''' Sales book of the months desde to hasta ("MM/yyyy"). aviso 1 says so when there is
    ''' nothing in it.
    ''' </summary>
    Friend Sub PreparaLV(ByVal desde As String, ByVal hasta As String, ByVal aviso As Integer)
        Columnas(dbventas, {"Fecha", "Tipo", "N. Documento", "N. Control", "Doc. Afectado", IDpais.ToString, "Razón Social", "Total", "Exento",
                            "Base " & Iva1 & "%", IVApais.ToString & " " & Iva1 & "%", "Base " & Iva2 & "%", IVApais.ToString & " " & Iva2 & "%",
                            "Base " & Iva3 & "%", IVApais.ToString & " " & Iva3 & "%", "Retenido", "Comprobante", "Pedido"}, 7, 15)
        Dim r() As String = Rango(desde, hasta)
        Dim t As DataTable = LeerSql("select v.fpedid, v.fdate, v.ftipo, v.fnumero, v.fnfact2, v.fnafec, v.fclienterif, v.fclienten, v.ftotal, v.fexento, v.fbase1, v.fiva1, " &
                                     "v.fbase2, v.fiva2, v.fbase3, v.fiva3, v.fretiva, v.fretpago1, v.fnumret, c.cjuridic from ventas v left join clientes c on c.cid = v.fclienteid " &
                                     "where v.ftipo in ('FCT','NDB','NCD') and " & FechaSql("v.fdate") & " between @p0 and @p1 order by " & FechaSql("v.fdate") & ", v.fpedid;", r(0), r(1))
        Dim s(10) As Double
        If t IsNot Nothing Then
            For Each f As DataRow In t.Rows
                Dim m() As Double = {Num(f("ftotal")), Num(f("fexento")), Num(f("fbase1")), Num(f("fiva1")), Num(f("fbase2")), Num(f("fiva2")),
                                     Num(f("fbase3")), Num(f("fiva3")), Num(f("fretiva")) + Num(f("fretpago1"))}
                For i As Integer = 0 To 8
                    s(i) += m(i)
                Next
                If Val(f("cjuridic").ToString) = 1 Then s(9) += m(0) Else s(10) += m(0)
                dbventas.Rows.Add(f("fdate").ToString, f("ftipo").ToString, f("fnumero").ToString, f("fnfact2").ToString, f("fnafec").ToString,
                                  f("fclienterif").ToString, f("fclienten").ToString, My_Formati(m(0), decTot, 1), My_Formati(m(1), decTot, 1),
                                  My_Formati(m(2), decTot, 1), My_Formati(m(3), decTot, 1), My_Formati(m(4), decTot, 1), My_Formati(m(5), decTot, 1),
                                  My_Formati(m(6), decTot, 1), My_Formati(m(7), decTot, 1), My_Formati(m(8), decTot, 1), f("fnumret").ToString, f("fpedid").ToString)
            Next
        End If
        Dim l() As Label = {lblp1, lblp2, lblp3, lblp4, lblp5, lblp6, lblp7, lblp8, lblp9, lblp13, lblp14}
        For i As Integer = 0 To 10
            l(i).Text = My_Formati(s(i), decTot, 1)
        Next
        Rotulos(tlblp3, tlblp4, tlblp5, tlblp6, tlblp7, tlblp8)
        If aviso = 1 And dbventas.RowCount = 0 Then MsgBox("¡No hay documentos de venta en " & lbldondeE.Text & "!", MsgBoxStyle.Information, Me.Text)
    End Sub

    ''' <summary>
    ''' Purchase book of the months desde to hasta ("MM/yyyy") by application date. aviso 1 says
    ''' so when there is nothing in it.
    ''' </summary>
    Friend Sub PreparaLC(ByVal desde As String, ByVal hasta As String, ByVal aviso As Integer)
        Columnas(dbcompras, {"Fecha", "Aplicación", "Tipo", "N. Factura", "N. Nota", "N. Control", "Doc. Afectado", IDpais.ToString, "Proveedor", "Total",
                             "Exento", "Base " & Iva1 & "%", IVApais.ToString & " " & Iva1 & "%", "Base " & Iva2 & "%", IVApais.ToString & " " & Iva2 & "%",
                             "Base " & Iva3 & "%", IVApais.ToString & " " & Iva3 & "%", "Base Import.", IVApais.ToString & " Import.", "Retenido", "Ref."}, 9, 19)
        Dim r() As String = Rango(desde, hasta)
        Dim t As DataTable = LeerSql("select lbref, lbfecha, lbfechaa, lbtipo, lbnfac, lbnnc, lbctrl, lbnafec, lbrif, lbnombre, lbtotal, lbexento, lbbase1, lbiva1, " &
                                     "lbbase2, lbiva2, lbbase3, lbiva3, lbbaseimport, lbivaimport, lbreten from lbcompras where " & FechaSql("lbfechaa") &
                                     " between @p0 and @p1 order by " & FechaSql("lbfechaa") & ", lbref;", r(0), r(1))
        Dim s(10) As Double
        If t IsNot Nothing Then
            For Each f As DataRow In t.Rows
                Dim m() As Double = {Num(f("lbtotal")), Num(f("lbexento")), Num(f("lbbase1")), Num(f("lbiva1")), Num(f("lbbase2")), Num(f("lbiva2")),
                                     Num(f("lbbase3")), Num(f("lbiva3")), Num(f("lbreten")), Num(f("lbbaseimport")), Num(f("lbivaimport"))}
                For i As Integer = 0 To 10
                    s(i) += m(i)
                Next
                Dim tipo As String = f("lbtipo").ToString
                If tipo = "0" Then tipo = "Factura" Else If tipo = "1" Then tipo = "Nota de Crédito" Else If tipo = "4" Then tipo = "Nota de Débito"
                dbcompras.Rows.Add(f("lbfecha").ToString, f("lbfechaa").ToString, tipo, f("lbnfac").ToString, f("lbnnc").ToString, f("lbctrl").ToString,
                                   f("lbnafec").ToString, f("lbrif").ToString, f("lbnombre").ToString, My_Formati(m(0), decTot, 1), My_Formati(m(1), decTot, 1),
                                   My_Formati(m(2), decTot, 1), My_Formati(m(3), decTot, 1), My_Formati(m(4), decTot, 1), My_Formati(m(5), decTot, 1),
                                   My_Formati(m(6), decTot, 1), My_Formati(m(7), decTot, 1), My_Formati(m(9), decTot, 1), My_Formati(m(10), decTot, 1),
                                   My_Formati(m(8), decTot, 1), f("lbref").ToString)
            Next
        End If
        Dim l() As Label = {elblp1, elblp2, elblp3, elblp4, elblp5, elblp6, elblp7, elblp8, elblp9}
        For i As Integer = 0 To 8
            l(i).Text = My_Formati(s(i), decTot, 1)
        Next
        BaseImport = s(9)
        IvaImport = s(10)
        Rotulos(telblp3, telblp4, telblp5, telblp6, telblp7, telblp8)
        If aviso = 1 And dbcompras.RowCount = 0 Then MsgBox("¡No hay documentos de compra en " & lbldondeE.Text & "!", MsgBoxStyle.Information, Me.Text)
    End Sub

    ''' <summary>
    ''' Names the base and tax totals of a book by the three rates.
    ''' </summary>
    Private Sub Rotulos(ByVal ParamArray l() As Label)
        Dim tasas() As Double = {Iva1, Iva2, Iva3}
        For i As Integer = 0 To 2
            l(2 * i).Text = "Base " & tasas(i) & "%"
            l(2 * i + 1).Text = IVApais.ToString & " " & tasas(i) & "%"
        Next
    End Sub

    Private Function ArchivoResumen(ByVal periodo As String) As String
        Return RGlobaL & Empfolder & "Data\Resumen" & Replace(periodo, "/", "-") & ".Res"
    End Function

    ''' <summary>
    ''' Summary of the month periodo ("MM/yyyy"; "" for none, then with no adjustments) from the
    ''' books as they are loaded, or as they are loaded again for that month when recargar is not
    ''' 0, and the adjustments kept for the month.
    ''' </summary>
    Friend Sub Saca_el_resumenVE(ByVal periodo As String, ByVal recargar As Integer)
        If recargar <> 0 And periodo <> "" Then
            PreparaLV(periodo, periodo, 0)
            PreparaLC(periodo, periodo, 0)
        End If
        dbresumen.Tag = periodo
        Dim ajuste() As Double = {0, 0, 0}
        If periodo <> "" AndAlso File.Exists(ArchivoResumen(periodo)) Then
            Dim lineas() As String = File.ReadAllLines(ArchivoResumen(periodo))
            For i As Integer = 0 To Math.Min(2, lineas.Length - 1)
                ajuste(i) = Val(lineas(i))
            Next
        End If
        Dim v As Func(Of Label, Double) = Function(l) CDbl(l.Text)
        Dim debitos As Double = v(lblp4) + v(lblp6) + v(lblp8)
        Dim creditos As Double = v(elblp4) + v(elblp6) + v(elblp8) + IvaImport
        Dim cuota As Double = debitos - creditos - ajuste(0) - ajuste(1)
        Dim iva As String = IVApais.ToString
        Dim n As Func(Of Double, String) = Function(x) My_Formati(x, decTot, 1)
        Columnas(dbresumen, {"Concepto", "Base Imponible " & Mone.ToString, iva & " " & Mone.ToString}, 1, 2)
        dbresumen.Columns(0).Width = 520
        dbresumen.Columns(1).Width = 160
        dbresumen.Columns(2).Width = 160
        With dbresumen.Rows
            .Add("Ventas Exentas", n(v(lblp2)), n(0))
            .Add("Ventas Gravadas al " & Iva1 & " %", n(v(lblp3)), n(v(lblp4)))
            .Add("Ventas Gravadas al " & Iva2 & " %", n(v(lblp5)), n(v(lblp6)))
            .Add("Ventas Gravadas al " & Iva3 & " %", n(v(lblp7)), n(v(lblp8)))
            .Add("Total Débitos Fiscales", n(v(lblp3) + v(lblp5) + v(lblp7)), n(debitos))
            .Add("Compras Exentas", n(v(elblp2)), n(0))
            .Add("Compras Gravadas al " & Iva1 & " %", n(v(elblp3)), n(v(elblp4)))
            .Add("Compras Gravadas al " & Iva2 & " %", n(v(elblp5)), n(v(elblp6)))
            .Add("Compras Gravadas al " & Iva3 & " %", n(v(elblp7)), n(v(elblp8)))
            .Add("Importaciones", n(BaseImport), n(IvaImport))
            .Add("Total Créditos Fiscales", n(v(elblp3) + v(elblp5) + v(elblp7) + BaseImport), n(creditos))
            .Add("Excedente de Crédito Fiscal del Mes Anterior", "", n(ajuste(0)))
            .Add("Ajustes a los Créditos Fiscales", "", n(ajuste(1)))
            .Add("Retenciones de " & iva & " Soportadas", "", n(v(lblp9)))
            .Add("Retenciones de " & iva & " Acumuladas por Descontar", "", n(ajuste(2)))
            .Add("Cuota Tributaria del Período", "", n(cuota))
            .Add("Excedente de Crédito Fiscal para el Mes Siguiente", "", n(Math.Max(-cuota, 0)))
            .Add("Total a Pagar", "", n(Math.Max(cuota - v(lblp9) - ajuste(2), 0)))
        End With
    End Sub

    ''' <summary>
    ''' Keeps the adjustable amounts of the summary shown (set by Corregir) for its month.
    ''' </summary>
    Friend Sub fixResumen()
        If CStr(dbresumen.Tag) = "" Then Exit Sub
        Dim lineas As New List(Of String)
        For Each i As Integer In Ajustables
            lineas.Add(Str(Num(dbresumen(2, i).Value)))
        Next
        Try
            File.WriteAllLines(ArchivoResumen(CStr(dbresumen.Tag)), lineas)
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando el resumen " & CStr(dbresumen.Tag))
        End Try
    End Sub

    Private Sub dbventas_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbventas.DoubleClick
        If dbventas.CurrentRow Is Nothing Then Exit Sub
        Dim f As DataGridViewCellCollection = dbventas.CurrentRow.Cells
        Corregir.Label3.Text = "Ventas"
        Corregir.Label13.Text = IIf(f(1).Value = "NCD", "Nota de Credito #", IIf(f(1).Value = "NDB", "Nota de Debito #", "Factura #"))
        Corregir.lblpedido.Text = f(17).Value
        Corregir.txtnumfac.Text = f(2).Value : Corregir.txtnumfac.Enabled = True
        Corregir.txtcontrol.Text = f(3).Value : Corregir.txtcontrol.Enabled = True
        Corregir.txtna.Text = f(4).Value : Corregir.txtna.Enabled = (f(1).Value <> "FCT")
        Corregir.txtemite.Value = CDate(f(0).Value)
        Corregir.Show()
    End Sub

    Private Sub dbcompras_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbcompras.DoubleClick
        If dbcompras.CurrentRow Is Nothing Then Exit Sub
        Dim f As DataGridViewCellCollection = dbcompras.CurrentRow.Cells
        Dim nota As Boolean = (f(2).Value = "Nota de Crédito")
        Corregir.Label3.Text = "Compras"
        Corregir.Label13.Text = IIf(nota, "Nota de Credito #", "Factura #")
        Corregir.lblpedido.Text = f(20).Value
        Corregir.txtnumfac.Text = IIf(nota, f(4).Value, f(3).Value) : Corregir.txtnumfac.Enabled = True
        Corregir.txtcontrol.Text = f(5).Value : Corregir.txtcontrol.Enabled = True
        Corregir.txtna.Text = f(6).Value : Corregir.txtna.Enabled = nota
        Corregir.txtemite.Value = CDate(f(0).Value) : Corregir.txtemite.Enabled = True
        Corregir.txtaplica.Value = CDate(f(1).Value) : Corregir.txtaplica.Enabled = True
        Corregir.Show()
    End Sub

    Private Sub dbresumen_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbresumen.DoubleClick
        If dbresumen.CurrentRow Is Nothing OrElse CStr(dbresumen.Tag) = "" Then Exit Sub
        Dim fila As Integer = dbresumen.CurrentRow.Index
        If Array.IndexOf(Ajustables, fila) < 0 Then Exit Sub
        Corregir.Label3.Text = "Resumen"
        Corregir.Label13.Text = "Monto"
        Corregir.lblpedido.Tag = 2
        Corregir.lblpedido.Text = fila
        Corregir.txtnumfac.Text = Num(dbresumen(2, fila).Value)
        Corregir.txtnumfac.Enabled = True
        Corregir.txtemite.Value = DateSerial(CInt(Strings.Right(CStr(dbresumen.Tag), 4)), CInt(Strings.Left(CStr(dbresumen.Tag), 2)), 1)
        Corregir.Text = CStr(dbresumen(0, fila).Value)
        Corregir.Show()
    End Sub

    ''' <summary>
    ''' The book on the tab shown, its title and its totals line.
    ''' </summary>
    Private Function LibroActual(ByRef titulo As String, ByRef totales As String()) As DataGridView
        titulo = TabControl1.SelectedTab.Text & " " & lbldondeE.Text
        If TabControl1.SelectedTab Is tpventas Then
            totales = {"Totales", lblp1.Text, lblp2.Text, lblp3.Text, lblp4.Text, lblp5.Text, lblp6.Text, lblp7.Text, lblp8.Text, lblp9.Text}
            Return dbventas
        ElseIf TabControl1.SelectedTab Is tpcompras Then
            totales = {"Totales", elblp1.Text, elblp2.Text, elblp3.Text, elblp4.Text, elblp5.Text, elblp6.Text, elblp7.Text, elblp8.Text, elblp9.Text}
            Return dbcompras
        End If
        totales = {""}
        Return dbresumen
    End Function

    Private Sub mnuimprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuimprimir.Click
        Dim titulo As String = "", totales() As String = Nothing
        Dim g As DataGridView = LibroActual(titulo, totales)
        If g.RowCount = 0 Then Exit Sub
        Dim printr As New OpcionPrint
        If g Is dbresumen Then
            printr.MadeReportPrinted(True, g, g.RowCount - 1, titulo, NombreEmpresa.ToString, 8, 9, False, {0, 1, 2}, {420, 130, 130}, {10, 420, 130}, {0, 0, 0},
                                     totales, {0}, 0, False)
            Exit Sub
        End If
        ' Date, document, control, RIF and name, then the total, exempt, bases and taxes, and
        ' retained; the totals line ends under each figure.
        Dim cols() As Integer, anchos() As Integer = {62, 62, 62, 70, 140, 66, 60, 62, 56, 62, 56, 62, 56, 56}
        If g Is dbventas Then cols = {0, 2, 3, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15} Else cols = {1, 3, 5, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 19}
        Dim pasos(13) As Integer, alinea(13) As Integer, pasostot(9) As Integer
        For j As Integer = 0 To 13
            pasos(j) = IIf(j = 0, 4, anchos(Math.Max(j - 1, 0)))
        Next
        pasostot(0) = 4 + 62 + 62 + 62 + 70 + 140
        For j As Integer = 1 To 9
            pasostot(j) = anchos(j + 4)
        Next
        printr.MadeReportPrinted(True, g, g.RowCount - 1, titulo, NombreEmpresa.ToString, 6, 6, False, cols, anchos, pasos, alinea, totales, pasostot, 0, True)
    End Sub

    Private Sub mnuexportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuexportar.Click
        Dim titulo As String = "", totales() As String = Nothing
        Dim g As DataGridView = LibroActual(titulo, totales)
        If g.RowCount = 0 Then Exit Sub
        Dim guardar As New SaveFileDialog With {.Title = "Exportar " & titulo, .Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"}
        If guardar.ShowDialog() = DialogResult.OK Then
            If ExportarReporteS(g, titulo, guardar.FileName, vbCrLf & Join(totales, vbTab)) Then
                MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
            Else
                MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "Exportar")
            End If
        End If
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Function Num(ByVal valor As Object) As Double
        If IsDBNull(valor) OrElse Not IsNumeric(valor) Then Return 0
        Return CDbl(valor)
    End Function

    ''' <summary>
    ''' The summary grid; Corregir sets a cell by the two indexes that it reads with Val.
    ''' </summary>
    Friend Class RejillaResumen
        Inherits DataGridView
        Default Overloads ReadOnly Property Item(ByVal columna As Double, ByVal fila As Double) As DataGridViewCell
            Get
                Return MyBase.Item(CInt(columna), CInt(fila))
            End Get
        End Property
    End Class
End Class
