' STAND-IN for the VMAXOCX fiscal-printer ActiveX control and its AxHost wrapper AxVMAXOCX.AxVMAX
' (main.EvMax, Vmax 221/222, 280, 300, 580, used by VMAX*.vb). No vendor code: written from VMAX*.vb, with
' only the members they call. A plain Control (Mono's AxHost cannot host an ActiveX) that main's designer
' sites; OcxState is kept and not read. It opens no port: AbrirPuerto takes the one NPuerto names, each
' call is appended to VMAXOCX.journal.txt beside the program and answered from the state FiscalPrinter
' keeps. Amounts come as digits with implied decimals (quantity 3, price and amounts 2); tax rates as
' letters E (exempt), G, R, A. LeeDatosFiscales, LeeZ and LeeEstatus read the printer into the
' properties the callers then take (date ddMMyyyy, serial, last invoice, last credit note, Z counter,
' state: 0 idle, 1 fiscal document open, 2 non-fiscal document open).
Namespace Global.AxVMAXOCX

    Public Class AxVMAX
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly p As New FiscalPrinter("VMAXOCX", "VMX0000001")
        Private port As Integer

        Public Property OcxState As AxHost.State
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Property NPuerto As Integer
            Get
                Return port
            End Get
            Set(value As Integer)
                port = value
            End Set
        End Property
        Public Sub AbrirPuerto()
            p.PortOpen = port > 0
        End Sub
        Public Sub CerrarPuerto()
            p.PortOpen = False
        End Sub

        ' Journals the call; False when the port is not open.
        Private Function Cmd(name As String, ParamArray args() As Object) As Boolean
            If Not p.PortOpen Then Return False
            p.Journal(name & If(args.Length > 0, "(" & String.Join(", ", Array.ConvertAll(args, Function(a) CStr(a))) & ")", ""))
            Return True
        End Function
        Private Function Answer(ok As Boolean) As Boolean
            If Not ok Then p.Journal("   | refused")
            Return ok
        End Function

        ' ---- reading the printer ----
        Public ReadOnly Property FechaMaquinaFiscal As String
        Public ReadOnly Property HoraMaquinaFiscal As String
        Public ReadOnly Property Serial As String
        Public ReadOnly Property UltimoCFAbierto As String
        Public ReadOnly Property UltimaNCAbierta As String
        Public ReadOnly Property rNumZ As String
        Public ReadOnly Property EstadoFiscal As String
        Public ReadOnly Property ErrorFecha As Boolean
        Public ReadOnly Property ErrorMemoriaFiscal As Boolean
        Public ReadOnly Property s_AnchoCarro As String

        Public Function LeeDatosFiscales() As Boolean
            If Not Cmd("LeeDatosFiscales") Then Return False
            _FechaMaquinaFiscal = p.Now.ToString("ddMMyyyy")
            _HoraMaquinaFiscal = p.Now.ToString("HH:mm:ss")
            _Serial = p.Serial
            _UltimoCFAbierto = p.LastInvoice.ToString()
            _UltimaNCAbierta = p.LastCredit.ToString()
            Return True
        End Function
        Public Function LeeZ() As Boolean
            If Not Cmd("LeeZ") Then Return False
            _rNumZ = p.ZCounter.ToString()
            Return True
        End Function
        Public Function LeeEstatus() As Boolean
            If Not Cmd("LeeEstatus") Then Return False
            _EstadoFiscal = If(p.Doc = DocKind.None, "0", If(p.FiscalOpen, "1", "2"))
            Return True
        End Function
        ' The carriage width in characters (40 on these printers).
        Public Function ObtenerCW() As Boolean
            If Not Cmd("ObtenerCW") Then Return False
            _s_AnchoCarro = "40"
            Return True
        End Function

        ' ---- fiscal documents ----
        ' With "D" as the third argument, a credit note for the invoice, machine and date that follow.
        Public Function AbrirCF(Optional name As String = "", Optional id As String = "", Optional kind As String = "",
                                Optional invoice As String = "", Optional machine As String = "", Optional day As String = "", Optional time As String = "") As Boolean
            If Not Cmd("AbrirCF", name, id, kind, invoice, machine, day, time) Then Return False
            Return Answer(p.Open(If(kind = "D", DocKind.CreditNote, DocKind.Invoice)))
        End Function
        Public Function AbrirCF_2(Optional name As String = "", Optional id As String = "", Optional kind As String = "",
                                  Optional invoice As String = "", Optional machine As String = "", Optional day As String = "") As Boolean
            If Not Cmd("AbrirCF_2", name, id, kind, invoice, machine, day) Then Return False
            Return Answer(p.Open(If(kind = "D", DocKind.CreditNote, DocKind.Invoice)))
        End Function
        Private Function Line(kind As DocKind, quantity As String, price As String, rate As String) As Boolean
            Dim r As Integer = "EGRA".IndexOf(Trim(rate))
            If Not p.FiscalOpen OrElse r < 0 Then Return Answer(False)
            Try
                Return Answer(p.Item(kind, FiscalPrinter.Implied(quantity, 3) * FiscalPrinter.Implied(price, 2), r))
            Catch ex As FormatException
                Return Answer(False)
            End Try
        End Function
        Public Function Item(text As String, quantity As String, price As String, rate As String, mode As Integer) As Boolean
            If Not Cmd("Item", text, quantity, price, rate, mode) Then Return False
            Return Line(DocKind.Invoice, quantity, price, rate)
        End Function
        Public Function ItemDev(text As String, quantity As String, price As String, rate As String, mode As Integer) As Boolean
            If Not Cmd("ItemDev", text, quantity, price, rate, mode) Then Return False
            Return Line(DocKind.CreditNote, quantity, price, rate)
        End Function
        Public Function ItemDev_ConRetornoCarroAncho(text As String, quantity As String, price As String, rate As String, mode As Integer) As Boolean
            If Not Cmd("ItemDev_ConRetornoCarroAncho", text, quantity, price, rate, mode) Then Return False
            Return Line(DocKind.CreditNote, quantity, price, rate)
        End Function
        ' The discount split by rate: exempt, G, R, A.
        Public Function DescuentoCF(text As String, exempt As String, g As String, r As String, a As String) As Boolean
            If Not Cmd("DescuentoCF", text, exempt, g, r, a) Then Return False
            Try
                Return Answer(p.Adjust(-(FiscalPrinter.Implied(exempt, 2) + FiscalPrinter.Implied(g, 2) + FiscalPrinter.Implied(r, 2) + FiscalPrinter.Implied(a, 2))))
            Catch ex As FormatException
                Return Answer(False)
            End Try
        End Function
        Public Function SubTotal() As Boolean
            If Not Cmd("SubTotal") Then Return False
            Return Answer(p.FiscalOpen AndAlso p.DocItems > 0)
        End Function
        Public Function PagoCF(text As String, amount As String, mode As Integer) As Boolean
            If Not Cmd("PagoCF", text, amount, mode) Then Return False
            Try
                Return Answer(p.Pay(FiscalPrinter.Implied(amount, 2)))
            Catch ex As FormatException
                Return Answer(False)
            End Try
        End Function
        Public Function CerrarCF() As Boolean
            If Not Cmd("CerrarCF") Then Return False
            Return Answer(p.FiscalOpen AndAlso p.Close() > 0)
        End Function
        Public Function CerrarCF_ConRetorno() As Boolean
            If Not Cmd("CerrarCF_ConRetorno") Then Return False
            Return Answer(p.FiscalOpen AndAlso p.Close() > 0)
        End Function
        Public Function CancelaCF() As Boolean
            If Not Cmd("CancelaCF") Then Return False
            Return Answer(p.FiscalOpen AndAlso CancelOpen())
        End Function
        ' Drops whatever document is open.
        Public Function SoftReset() As Boolean
            If Not Cmd("SoftReset") Then Return False
            Return CancelOpen()
        End Function
        Private Function CancelOpen() As Boolean
            p.Cancel()
            Return True
        End Function

        ' ---- non-fiscal documents (TextoDNF also prints text lines inside a fiscal document) ----
        Public Function AbrirDNF() As Boolean
            If Not Cmd("AbrirDNF") Then Return False
            Return Answer(p.Open(DocKind.NonFiscal))
        End Function
        Public Function TextoDNF(text As String) As Boolean
            If Not Cmd("TextoDNF", text) Then Return False
            Return Answer(p.Doc <> DocKind.None)
        End Function
        Public Function CerrarDNF() As Boolean
            If Not Cmd("CerrarDNF") Then Return False
            Return Answer(p.Doc = DocKind.NonFiscal AndAlso p.Close() > 0)
        End Function

        ' ---- reports ----
        ' "X" prints the day's report, "Z" closes the day.
        Public Function CierreDiario(kind As String) As Boolean
            If Not Cmd("CierreDiario", kind) Then Return False
            Return Answer(If(kind = "Z", p.ZReport(), kind = "X" AndAlso p.XReport()))
        End Function
        ' Dates ddMMyyyy.
        Public Function ReporteMemoriaFiscal(fromDate As String, toDate As String, mode As String) As Boolean
            If Not Cmd("ReporteMemoriaFiscal", fromDate, toDate, mode) Then Return False
            Dim a, b As Date
            If Not Date.TryParseExact(fromDate, "ddMMyyyy", Nothing, Globalization.DateTimeStyles.None, a) OrElse
               Not Date.TryParseExact(toDate, "ddMMyyyy", Nothing, Globalization.DateTimeStyles.None, b) Then Return Answer(False)
            Return Answer(p.MemoryReport(a, b).Count > 0)
        End Function
        ' Reprint from the audit memory: type 2, the Z report of that number; other types, the document
        ' of that number.
        Public Function ReimpresionMA(kind As Short, mode As Short, number As String) As Boolean
            If Not Cmd("ReimpresionMA", kind, mode, number) Then Return False
            Dim n As Integer = CInt(Val(number))
            If kind = 2 Then Return Answer(p.MemoryReport(n, n).Count > 0)
            Return Answer(n >= 1 AndAlso n <= Math.Max(p.LastInvoice, p.LastCredit))
        End Function

        ' ---- settings and devices ----
        ' Date ddMMyyyy, time HHmm.
        Public Function EstableceFechaHora(day As String, time As String) As Boolean
            If Not Cmd("EstableceFechaHora", day, time) Then Return False
            Dim d As Date
            If Not Date.TryParseExact(day & Strings.Left(time, 4), "ddMMyyyyHHmm", Nothing, Globalization.DateTimeStyles.None, d) Then Return Answer(False)
            p.SetClock(d)
            Return True
        End Function
        Public Function GrabarEncabezado(line As Short, text As String) As Boolean
            Return Cmd("GrabarEncabezado", line, text) AndAlso Answer(p.Doc = DocKind.None)
        End Function
        Public Function GrabarCola(line As Short, text As String) As Boolean
            Return Cmd("GrabarCola", line, text) AndAlso Answer(p.Doc = DocKind.None)
        End Function
        Public Function TextoVisor(text As String, mode As String) As Boolean
            Return Cmd("TextoVisor", text, mode)
        End Function
        Public Function AbrirGavetaDinero(drawer As Short) As Boolean
            Return Cmd("AbrirGavetaDinero", drawer)
        End Function
    End Class

End Namespace
