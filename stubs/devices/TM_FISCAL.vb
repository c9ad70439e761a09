' STAND-IN for the TM_FISCAL fiscal-printer ActiveX control and its AxHost wrapper AxTM_FISCAL.AxTM200
' (main.EpTM, PNP PF-220 / PF-300, used by PnP.vb). No vendor code: written from PnP.vb, with only the
' members it calls. A plain Control (Mono's AxHost cannot host an ActiveX) that main's designer sites;
' OcxState is kept and not read. It opens no port: NPuerto names one, each call is appended to
' TM_FISCAL.journal.txt beside the program and answered from the state FiscalPrinter keeps. Resp_n are
' the fields of the last answer: ObtenerSerial gives the serial in 3; Status("N") the state in 4
' (00 idle, 01 fiscal document open, 02 non-fiscal document open), the date yyMMdd in 6, the time in 7,
' the last invoice in 10 and the Z counter in 12; Status("T") also the last credit note in 8. A refused
' call leaves "ERROR n" in Resp_3 (2: not valid now, 3: bad price or quantity, 4: bad tax rate).
Namespace Global.AxTM_FISCAL

    Public Class AxTM200
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly p As New FiscalPrinter("TM_FISCAL", "PNP0000001")
        Private resp(12) As String

        Public Property OcxState As AxHost.State
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Property NPuerto As Short
            Get
                Return CShort(If(p.PortOpen, 1, 0))
            End Get
            Set(value As Short)
                p.PortOpen = value > 0
            End Set
        End Property

        ' Journals the call and starts a new answer; False when no port is named.
        Private Function Cmd(text As String) As Boolean
            resp = New String(12) {}
            If Not p.PortOpen Then Return False
            p.Journal(text)
            Return True
        End Function
        Private Function Answer(ok As Boolean, Optional errorNumber As Integer = 2) As Boolean
            If Not ok Then resp(3) = "ERROR " & errorNumber : p.Journal("   | ERROR " & errorNumber)
            Return ok
        End Function

        Public Function LeeFechaHora() As Boolean
            If Not Cmd("LeeFechaHora") Then Return False
            resp(3) = p.Now.ToString("yyMMdd") : resp(4) = p.Now.ToString("HHmmss")
            Return True
        End Function
        Public Function ObtenerSerial() As Boolean
            If Not Cmd("ObtenerSerial") Then Return False
            resp(3) = p.Serial
            Return True
        End Function
        Public Function Status(kind As String) As Boolean
            If Not Cmd("Status(" & kind & ")") Then Return False
            resp(4) = If(p.Doc = DocKind.None, "00", If(p.FiscalOpen, "01", "02"))
            resp(6) = p.Now.ToString("yyMMdd") : resp(7) = p.Now.ToString("HHmmss")
            If kind = "T" Then
                resp(8) = p.LastCredit.ToString()
            Else
                resp(10) = p.LastInvoice.ToString() : resp(12) = p.ZCounter.ToString()
            End If
            Return True
        End Function
        Public ReadOnly Property Resp_3 As String
            Get
                Return resp(3)
            End Get
        End Property
        Public ReadOnly Property Resp_4 As String
            Get
                Return resp(4)
            End Get
        End Property
        Public ReadOnly Property Resp_6 As String
            Get
                Return resp(6)
            End Get
        End Property
        Public ReadOnly Property Resp_7 As String
            Get
                Return resp(7)
            End Get
        End Property
        Public ReadOnly Property Resp_8 As String
            Get
                Return resp(8)
            End Get
        End Property
        Public ReadOnly Property Resp_10 As String
            Get
                Return resp(10)
            End Get
        End Property
        Public ReadOnly Property Resp_12 As String
            Get
                Return resp(12)
            End Get
        End Property

        ' Opens an invoice; with "D" as the third argument, a credit note for the invoice, machine, date
        ' and time that follow.
        Public Function AbrirCF(Optional name As String = "", Optional id As String = "", Optional kind As String = "",
                                Optional invoice As String = "", Optional machine As String = "", Optional day As String = "", Optional time As String = "") As Boolean
            If Not Cmd("AbrirCF(" & String.Join(", ", {name, id, kind, invoice, machine, day, time}) & ")") Then Return False
            Return Answer(p.Open(If(kind = "D", DocKind.CreditNote, DocKind.Invoice)))
        End Function
        Public Function Item(text As String, mode As Integer, quantity As String, price As String, rate As String) As Boolean
            If Not Cmd("Item(" & String.Join(", ", {text, mode.ToString(), quantity, price, rate}) & ")") Then Return False
            If Not p.FiscalOpen Then Return Answer(False)
            Dim amount, percent As Decimal
            Try
                amount = FiscalPrinter.Num(quantity) * FiscalPrinter.Num(price)
            Catch ex As Exception
                Return Answer(False, 3)
            End Try
            Try
                percent = If(Trim(rate) = "0000", 0D, FiscalPrinter.Num(rate))
            Catch ex As Exception
                Return Answer(False, 4)
            End Try
            Return Answer(p.Item(p.Doc, amount, -1, percent))
        End Function
        Public Function ExtraItem(text As String, mode As Integer) As Boolean
            If Not Cmd("ExtraItem(" & text & ", " & mode & ")") Then Return False
            Return Answer(p.FiscalOpen)
        End Function
        Public Function CerrarCF_Parcial() As Boolean
            If Not Cmd("CerrarCF_Parcial") Then Return False
            Return Answer(p.FiscalOpen AndAlso p.DocItems > 0)
        End Function
        Public Function CerrarCF() As Boolean
            If Not Cmd("CerrarCF") Then Return False
            Return Answer(p.FiscalOpen AndAlso p.Close() > 0)
        End Function
        Public Function CancelaCF() As Boolean
            If Not Cmd("CancelaCF") Then Return False
            p.Cancel()
            Return True
        End Function

        Public Function AbrirDNF() As Boolean
            If Not Cmd("AbrirDNF") Then Return False
            Return Answer(p.Open(DocKind.NonFiscal))
        End Function
        Public Function TextoDNF(text As String) As Boolean
            If Not Cmd("TextoDNF(" & text & ")") Then Return False
            Return Answer(p.Doc = DocKind.NonFiscal)
        End Function
        Public Function CerrarDNF() As Boolean
            If Not Cmd("CerrarDNF") Then Return False
            Return Answer(p.Doc = DocKind.NonFiscal AndAlso p.Close() > 0)
        End Function

        ' "X" prints the day's report, "Z" closes the day.
        Public Function CierreDiario(kind As String) As Boolean
            If Not Cmd("CierreDiario(" & kind & ")") Then Return False
            Return Answer(If(kind = "Z", p.ZReport(), kind = "X" AndAlso p.XReport()))
        End Function
        Public Function ReporteMemoriaZ(fromZ As String, toZ As String) As Boolean
            If Not Cmd("ReporteMemoriaZ(" & fromZ & ", " & toZ & ")") Then Return False
            Return p.MemoryReport(CInt(Val(fromZ)), CInt(Val(toZ))).Count > 0
        End Function
        ' Dates yyMMdd.
        Public Function ReporteMemoriaFecha(fromDate As String, toDate As String, mode As String) As Boolean
            If Not Cmd("ReporteMemoriaFecha(" & fromDate & ", " & toDate & ", " & mode & ")") Then Return False
            Try
                Return p.MemoryReport(YyMMdd(fromDate), YyMMdd(toDate)).Count > 0
            Catch ex As Exception
                Return Answer(False, 3)
            End Try
        End Function
        ' Date yyMMdd and time HHmmss (or HHmm); "OK" when set.
        Public Function EstableceFechaHora(day As String, time As String) As String
            If Not Cmd("EstableceFechaHora(" & day & ", " & time & ")") Then Return ""
            Try
                Dim t As String = Strings.Left(time & "00", 6)
                p.SetClock(YyMMdd(day).AddHours(CInt(Strings.Left(t, 2))).AddMinutes(CInt(Mid(t, 3, 2))).AddSeconds(CInt(Mid(t, 5, 2))))
                Return "OK"
            Catch ex As Exception
                Answer(False, 3)
                Return resp(3)
            End Try
        End Function
        Public Function AbrirGavetaDinero(drawer As Integer) As Boolean
            Return Cmd("AbrirGavetaDinero(" & drawer & ")")
        End Function

        Private Shared Function YyMMdd(s As String) As Date
            Return New Date(2000 + CInt(Strings.Left(s, 2)), CInt(Mid(s, 3, 2)), CInt(Mid(s, 5, 2)))
        End Function
    End Class

End Namespace
