''' <summary>
''' The fiscal console's X report (FiscalInf: Set_IniciaPF, Get_FuncionesPF, Set_CierreX) for a model
''' of each printer family that has a stand-in in stubs/devices; what the printer received is read
''' back from that stand-in's journal beside the program.
''' </summary>
<Collection("Base de datos")>
Public Class DevicesTests

    Private Shared ReadOnly Formas As Global.JalvaFen.My.MyProject.MyForms = Global.JalvaFen.My.MyProject.Forms

    ''' <summary>
    ''' Starts the model on COM1 as FiscalInf's "Reconectar" does, prints an X report and returns the
    ''' journal lines the family's stand-in wrote meanwhile.
    ''' </summary>
    Private Shared Function ReporteX(ByVal modelo As String, ByVal familia As String) As List(Of String)
        Dim diario As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, familia & ".journal.txt")
        Dim antes As Integer = If(File.Exists(diario), File.ReadAllLines(diario).Length, 0)
        Formas.main.lblfecaja.Text = Today.ToString("dd/MM/yyyy")
        ImpFact.Length = 0 : ImpFact.Append(modelo)
        PFpuerto.Length = 0 : PFpuerto.Append("COM1")
        SerialMaquinaN.Length = 0

        Dim fiscal As New fiscales
        fiscal.Set_CerrarPuertos(modelo)
        fiscal.Set_IniciaPF(modelo)
        fiscal.Get_FuncionesPF(modelo, 0)
        Assert.False(PFNerror)
        Assert.NotEqual("", SerialMaquinaN.ToString)
        Assert.True(fiscal.Set_CierreX(modelo))

        Dim nuevas As New List(Of String)(File.ReadAllLines(diario))
        nuevas.RemoveRange(0, antes)
        Return nuevas
    End Function

    Private Shared Function Indice(ByVal lineas As List(Of String), ByVal termina As String) As Integer
        Return lineas.FindIndex(Function(l) l.EndsWith(termina))
    End Function

    <Fact>
    Public Sub Bixolon_ElReporteXLlegaALaImpresora()
        Dim l As List(Of String) = ReporteX("Impresora Fiscal BIXOLON SRP-350", "TfhkaNet")
        Dim x As Integer = Indice(l, "  I0X")
        Assert.True(x >= 0)
        Assert.Contains("X REPORT", l(x + 1))
    End Sub

    <Fact>
    Public Sub Panama_ElReporteXLlegaALaImpresora()
        Dim l As List(Of String) = ReporteX("Impresora Fiscal BIXOLON SRP 350", "TFHKADIR")
        Dim x As Integer = Indice(l, "  I0X")
        Assert.True(x >= 0)
        Assert.Contains("X REPORT", l(x + 1))
    End Sub

    ''' <summary>
    ''' The Panama printer's date, read as the start reads it, matches today's till date as the start
    ''' writes it, so invoicing is allowed.
    ''' </summary>
    <Fact>
    Public Sub Panama_LaFechaDeLaImpresoraCoincideConLaDeCaja()
        ReporteX("Impresora Fiscal BIXOLON SRP 350", "TFHKADIR")
        Formas.main.lblfecaja.Text = CStr(Today)
        Dim coincide As Boolean
        Cerrando(Sub() coincide = New fiscales().Get_fechayhoraPF("Impresora Fiscal BIXOLON SRP 350"))
        Assert.True(coincide)
    End Sub

    ''' <summary>
    ''' A Panama order slip whose first plate has a 10% discount and whose second has none prints
    ''' the second at its full price, with one discount line.
    ''' </summary>
    <Fact>
    Public Sub Panama_ElPedidoSoloDescuentaElPlatoConDescuento()
        ReporteX("Impresora Fiscal BIXOLON SRP 350", "TFHKADIR")
        Dim grilla As New System.Windows.Forms.DataGridView With {.ColumnCount = 17, .AllowUserToAddRows = False}
        grilla.Rows.Add(1, "P1", "PLATO", 10, 10, "IVA1", "UNI", "", "", "", "", "", "", "", "", "", 10)
        grilla.Rows.Add(1, "P2", "SOPA", 20, 20, "IVA1", "UNI", "", "", "", "", "", "", "", "", "", "")
        Dim l As List(Of String) = LineasDelDiario("TFHKADIR", Sub() Cerrando(Sub() Assert.True(New fiscales().Set_Pedidos("Impresora Fiscal BIXOLON SRP 350", "7", grilla, "V1", "CLIENTE", "", "", "", 0, 0, 0, 0, 29, 29, 0, 0, 0, 0, 0, 0, 0))))
        Assert.Single(l.FindAll(Function(x) x.Contains("Descuento en Producto")))
        Assert.Contains(l, Function(x) x.Contains("SOPA") AndAlso x.Contains("20,00"))
    End Sub

    ''' <summary>The three Epson classes share the control; the Chilean one asks for the X with 08 05.</summary>
    <Theory>
    <InlineData("Impresora Fiscal Epson TM-T88IV Fi", "08 02 | 00 00")>
    <InlineData("Impresora Fiscal Epson TM-U220AFii ARG", "08 02 | 00 01")>
    <InlineData("Impresora Fiscal Epson TM-T88IV CHI", "08 05 | 00 00")>
    Public Sub Epson_ElReporteXLlegaALaImpresora(ByVal modelo As String, ByVal comando As String)
        Dim l As List(Of String) = ReporteX(modelo, "EpsonFPHostControlX")
        ' The counters (08 30) are read before the report.
        Assert.True(Indice(l, "08 30 | 00 00") >= 0)
        Dim x As Integer = Indice(l, comando)
        Assert.True(x >= 0)
        Assert.Contains("X REPORT", l(x + 1))
    End Sub

    ''' <summary>
    ''' The copy of an Epson invoice is its audit by number. The stand-in never sends the end code
    ''' (80A), so the copy asks for 20 blocks, ends the report and is done.
    ''' </summary>
    <Fact>
    Public Sub Epson_LaCopiaDeFacturaTermina()
        ReporteX("Impresora Fiscal Epson TM-T88IV Fi", "EpsonFPHostControlX")
        Dim l As List(Of String) = LineasDelDiario("EpsonFPHostControlX", Sub() Assert.True(New Epson_Ve().EPA_Auditoria("1", "1", 0)))
        Assert.Equal(20, l.FindAll(Function(x) x.Contains("09 70 | 00 00")).Count)
        Assert.Contains(l, Function(x) x.Contains("09 71 | 00 00"))
    End Sub

    <Fact>
    Public Sub Pnp_ElReporteXLlegaALaImpresora()
        Dim l As List(Of String) = ReporteX("Impresora Fiscal PNP PF 220", "TM_FISCAL")
        Assert.True(Indice(l, "  Status(N)") >= 0)
        Dim x As Integer = Indice(l, "  CierreDiario(X)")
        Assert.True(x >= 0)
        Assert.Contains("X REPORT", l(x + 1))
    End Sub

    <Fact>
    Public Sub Vmax_ElReporteXLlegaALaImpresora()
        Dim l As List(Of String) = ReporteX("Impresora Fiscal Vmax 221/222", "VMAXOCX")
        Assert.True(Indice(l, "  LeeDatosFiscales") >= 0)
        Dim x As Integer = Indice(l, "  CierreDiario(X)")
        Assert.True(x >= 0)
        Assert.Contains("X REPORT", l(x + 1))
    End Sub

    ''' <summary>
    ''' A payment receipt asked with an empty detail prints nothing and leaves the printer free, so
    ''' the next receipt prints.
    ''' </summary>
    <Theory>
    <InlineData("Impresora Fiscal Vmax 221/222", "VMAXOCX")>
    <InlineData("Impresora Fiscal PNP PF 220", "TM_FISCAL")>
    Public Sub ReciboSinDetalle_NoDejaLaImpresoraOcupada(ByVal modelo As String, ByVal familia As String)
        ReporteX(modelo, familia)
        Dim fiscal As New fiscales
        Assert.False(fiscal.Set_RecibodePago(modelo, ""))
        Dim detalle As String = String.Join(vbTab, {"ABONO", "C-1", "CLIENTE UNO", "V12345678", "15", "100,00", "01/12/2026", "100", "40", "EFECTIVO"})
        Assert.True(fiscal.Set_RecibodePago(modelo, detalle))
    End Sub

    ''' <summary>
    ''' The Epson payment receipt as PagoCtrl sends it, with no debt amount (field 7 empty), prints
    ''' and closes.
    ''' </summary>
    <Fact>
    Public Sub Epson_ReciboDePagoSinDeudaSeImprime()
        ReporteX("Impresora Fiscal Epson TM-T88IV Fi", "EpsonFPHostControlX")
        Dim detalle As String = String.Join(vbTab, {"ABONO", "", "CLIENTE UNO", "V12345678", "15", "100,00", "01/12/2026", "", "40,00", "EFECTIVO"})
        Dim l As List(Of String) = LineasDelDiario("EpsonFPHostControlX", Sub() Assert.True(New fiscales().Set_RecibodePago("Impresora Fiscal Epson TM-T88IV Fi", detalle)))
        Assert.Contains(l, Function(x) x.Contains("0E 06 | "))
    End Sub

    ''' <summary>A budget slip of one plate on a 40-column printer: no line is wider than the paper.</summary>
    <Theory>
    <InlineData("Impresora Fiscal Vmax 221/222", "VMAXOCX")>
    <InlineData("Impresora Fiscal PNP PF 220", "TM_FISCAL")>
    Public Sub Presupuesto_NingunaLineaPasaElAnchoDelPapel(ByVal modelo As String, ByVal familia As String)
        ReporteX(modelo, familia)
        Dim grilla As New System.Windows.Forms.DataGridView With {.ColumnCount = 6, .AllowUserToAddRows = False}
        grilla.Rows.Add(2, "P1", "PLATO", 5, 10, "IVA1")
        Dim l As List(Of String) = LineasDelDiario(familia, Sub() Assert.True(New fiscales().SET_PreFactura(modelo, "MESA 1", grilla, 0, 0, 0, 0, 10, 0, 0, 0, "14/12/2026")))
        Dim textos As List(Of String) = l.FindAll(Function(x) x.Contains("  TextoDNF(")).ConvertAll(Function(x) x.Substring(x.IndexOf("  TextoDNF(") + 11).TrimEnd(")"c))
        Assert.Contains(textos, Function(t) t.Contains("___"))
        Assert.All(textos, Sub(t) Assert.InRange(t.Length, 0, 40))
    End Sub

    ''' <summary>
    ''' The fiscal console's audit read (Documento en Memoria #) of invoices 9 to 10, bounds of
    ''' different digit count, reaches the printer.
    ''' </summary>
    <Fact>
    Public Sub Bixolon_LaAuditoriaDe9A10LlegaALaImpresora()
        ' Started and checked as for the X report.
        ReporteX("Impresora Fiscal BIXOLON SRP-350", "TfhkaNet")
        Dim nuevas As List(Of String) = LineasDelDiario("TfhkaNet", Sub() Call New fiscales().Get_MemoriaAuditoriA("Impresora Fiscal BIXOLON SRP-350", "9", "10"))
        Assert.True(Indice(nuevas, "  RF00000090000010") >= 0)
    End Sub

End Class
