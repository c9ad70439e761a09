' STAND-IN for the Epson fiscal-printer ActiveX control EpsonFPHostControlX: its interop namespaces
' (EpsonFPHostControlX with the TxCommPort / TxFiscalState enums, under both spellings that Epson_Arg.vb
' and Epson_Chi.vb use; Interop.EpsonFPHostControlX, which three files import) and its AxHost wrapper
' AxEpsonFPHostControlX.AxEpsonFPHostControl (main.ComEPA, used by Epson_Ve/Arg/Chi.vb). No vendor code:
' written from those callers, with only the members they use. The wrapper is a plain Control (Mono's
' AxHost cannot host an ActiveX) that main's designer sites; OcxState is kept and not read.
' The printer (Interop.EpsonFPHostControlX.EpsonFPHostControl) opens no port: each command, queued field by
' field with AddDataField and run by SendCommand, is appended to EpsonFPHostControlX.journal.txt beside the
' program and answered from the state FiscalPrinter keeps. A command is its first field (command class and
' number), then the mode field, then its data. Classes read: 0 status, 4 fiscal data, 5 date, 7 drawer,
' 8 closures, counters and reports, 9 reports, 10/11/13 fiscal documents (13: credit note; 10 with mode 5: credit
' note, mode 7: debit note), 14 non-fiscal document. Numbers: 1 open, 2 item/line, 3 subtotal,
' 4 discount (mode 0) or surcharge (mode 1), 5 payment, 6 close, 7 cancel, 10 and 12 document so far,
' 11 bases by rate, 16 last document, 32 next line of a report read back (none is kept: field 2 "N" ends
' it). Return codes: &H0101 not valid in this state, &H0202 unknown command.
Namespace Global.EpsonFPHostControlX

    Public Enum TxCommPort
        ciCommPort_COM1 = 0
        ciCommPort_COM2 = 1
        ciCommPort_COM3 = 2
        ciCommPort_COM4 = 3
        ciCommPort_COM5 = 4
        ciCommPort_COM6 = 5
        TxCOM1 = 0
        TxCOM2 = 1
        TxCOM3 = 2
        TxCOM4 = 3
        TxCOM5 = 4
        TxCOM6 = 5
    End Enum

    ' CtlState: 0 when ready (the stand-in answers at once), 2 while a command runs.
    Public Enum TxFiscalState
        ciFiscalState_Busy = 2
        TxOPBusy = 2
    End Enum

End Namespace

Namespace Global.Interop.EpsonFPHostControlX

    Public Class EpsonFPHostControl
        Friend Const NotValid As Integer = &H101, Unknown As Integer = &H202
        Friend ReadOnly Core As New FiscalPrinter("EpsonFPHostControlX", "EPS0000001")
        Private ReadOnly fields As New List(Of String)
        Private reply As New List(Of String)
        Private lastClosed As Integer
        Friend CommPort As Global.EpsonFPHostControlX.TxCommPort
        Friend ReturnCode As Integer

        Friend Function OpenPort() As Boolean
            Core.PortOpen = True
            Return True
        End Function
        Friend Function ClosePort() As Boolean
            Core.PortOpen = False
            Return True
        End Function
        Friend Function AddDataField(value As String) As Boolean
            fields.Add(value)
            Return True
        End Function
        Friend Function GetExtraField(n As Integer) As String
            Return If(n >= 1 AndAlso n <= reply.Count, reply(n - 1), "")
        End Function
        ' Fiscal day open (documents since the last Z): &HC080, else &HC000.
        Friend ReadOnly Property FiscalStatus As Short
            Get
                Return If(Core.DayDocs > 0, &HC080S, &HC000S)
            End Get
        End Property

        Friend Function SendCommand() As Boolean
            Dim f As List(Of String) = New List(Of String)(fields)
            fields.Clear()
            If Not Core.PortOpen OrElse f.Count = 0 OrElse f(0).Length <> 2 Then Return False
            ' The command and mode fields are shown in hex: "0A 02 | 00 00 | text | ...".
            Dim shown As New List(Of String)(f)
            For i As Integer = 0 To Math.Min(1, f.Count - 1)
                If f(i).Length = 2 AndAlso (i = 0 OrElse AscW(f(i)(0)) < 32) Then shown(i) = Hex(AscW(f(i)(0))).PadLeft(2, "0"c) & " " & Hex(AscW(f(i)(1))).PadLeft(2, "0"c)
            Next
            Core.Journal(String.Join(" | ", shown))
            reply = New List(Of String)
            Try
                ReturnCode = Run(AscW(f(0)(0)), AscW(f(0)(1)), If(f.Count > 1 AndAlso f(1).Length = 2, AscW(f(1)(1)), 0), f)
            Catch ex As Exception
                ReturnCode = NotValid
            End Try
            If ReturnCode <> 0 Then Core.Journal("   | return code " & Hex(ReturnCode).PadLeft(4, "0"c))
            Return True
        End Function

        Private Shared Function Field(f As List(Of String), n As Integer) As String
            Return If(n < f.Count, f(n), "")
        End Function
        Private Shared Function Amount2(d As Decimal) As String
            Return Math.Round(d * 100).ToString("0")
        End Function

        Private Function Run(cls As Integer, num As Integer, mode As Integer, f As List(Of String)) As Integer
            Dim p As FiscalPrinter = Core
            Select Case cls
                Case 0
                    Return 0
                Case 4   ' fiscal data: the serial (Epson_Ve.vb reads field 2, Arg and Chi field 1)
                    reply.AddRange({p.Serial, p.Serial})
                    Return 0
                Case 5   ' date ddMMyy, time HHmmss
                    reply.AddRange({p.Now.ToString("ddMMyy"), p.Now.ToString("HHmmss")})
                    Return 0
                Case 7
                    Return 0
                Case 8
                    Select Case num
                        Case 1 : Return If(p.ZReport(), 0, NotValid)
                        Case 2, 5 : Return If(p.XReport(), 0, NotValid)
                        Case 48  ' counters: Z, last invoice, last credit note, last debit note
                            reply.AddRange({p.ZCounter.ToString(), p.LastInvoice.ToString(), p.LastCredit.ToString(), p.LastDebit.ToString()})
                            Return 0
                        Case 32  ' next line of a report being read back: none is kept, field 2 "N" ends it
                            reply.AddRange({"", "N"})
                    End Select
                    Return 0
                Case 9
                    If num = 32 Then reply.AddRange({"", "N"})
                    Return 0
                Case 10, 11, 13
                    Select Case num
                        Case 1
                            Dim kind As DocKind = DocKind.Invoice
                            If cls = 13 OrElse (cls = 10 AndAlso mode = 5) Then kind = DocKind.CreditNote
                            If cls = 10 AndAlso mode = 7 Then kind = DocKind.DebitNote
                            Return If(p.Open(kind), 0, NotValid)
                        Case 2   ' fields 6 text, 7 quantity, 8 price (both 4 implied decimals), 9 rate (0..3 or percent 1600)
                            If Not p.FiscalOpen Then Return NotValid
                            Dim amount As Decimal = FiscalPrinter.Implied(Field(f, 7), 4) * FiscalPrinter.Implied(Field(f, 8), 4)
                            Dim rate As String = Field(f, 9)
                            If rate.Length <= 1 Then Return If(p.Item(p.Doc, amount, CInt(Val(rate))), 0, NotValid)
                            Return If(p.Item(p.Doc, amount, -1, FiscalPrinter.Implied(rate, 2)), 0, NotValid)
                        Case 3, 12
                            If Not p.FiscalOpen Then Return NotValid
                            reply.Add(Amount2(p.DocTotal))
                            Return 0
                        Case 4   ' amount after the text: field 6 (three empty fields first) or field 3
                            Dim a As String = If(f.Count >= 8, Field(f, 6), Field(f, 3))
                            Return If(p.Adjust(If(mode = 0, -1, 1) * FiscalPrinter.Implied(a, 2)), 0, NotValid)
                        Case 5
                            Return If(p.FiscalOpen, 0, NotValid)
                        Case 6
                            lastClosed = p.Close()
                            If lastClosed = 0 Then Return NotValid
                            reply.Add(lastClosed.ToString())
                            Return 0
                        Case 7
                            p.Cancel()
                            Return 0
                        Case 10  ' the number the open document takes, and its total so far
                            Dim n As Integer = p.LastInvoice
                            If p.Doc = DocKind.CreditNote Then n = p.LastCredit
                            If p.Doc = DocKind.DebitNote Then n = p.LastDebit
                            reply.AddRange({(n + If(p.FiscalOpen, 1, 0)).ToString(), Amount2(p.DocTotal)})
                            Return 0
                        Case 11  ' bases by rate 0..3 in fields 2, 4, 7 and 10
                            If Not p.FiscalOpen Then Return NotValid
                            reply.AddRange({"", Amount2(p.DocBase(0)), "", Amount2(p.DocBase(1)), "", "", Amount2(p.DocBase(2)), "", "", Amount2(p.DocBase(3))})
                            Return 0
                        Case 16
                            reply.Add(lastClosed.ToString())
                            Return 0
                    End Select
                    Return 0
                Case 14
                    Select Case num
                        Case 1 : Return If(p.Open(DocKind.NonFiscal), 0, NotValid)
                        Case 2 : Return If(p.Doc = DocKind.NonFiscal, 0, NotValid)
                        Case 6 : Return If(p.Doc = DocKind.NonFiscal AndAlso p.Close() > 0, 0, NotValid)
                    End Select
                    Return 0
            End Select
            Return Unknown
        End Function
    End Class

End Namespace

Namespace Global.AxEpsonFPHostControlX

    Public Class AxEpsonFPHostControl
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly printer As New Global.Interop.EpsonFPHostControlX.EpsonFPHostControl

        Public Property OcxState As AxHost.State
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Property CommPort As Global.EpsonFPHostControlX.TxCommPort
            Get
                Return printer.CommPort
            End Get
            Set(value As Global.EpsonFPHostControlX.TxCommPort)
                printer.CommPort = value
            End Set
        End Property
        Public Function OpenPort() As Boolean
            Return printer.OpenPort()
        End Function
        Public Function ClosePort() As Boolean
            Return printer.ClosePort()
        End Function
        Public Function AddDataField(value As String) As Boolean
            Return printer.AddDataField(value)
        End Function
        Public Function SendCommand() As Boolean
            Return printer.SendCommand()
        End Function
        Public ReadOnly Property CtlState As Global.EpsonFPHostControlX.TxFiscalState
            Get
                Return CType(0, Global.EpsonFPHostControlX.TxFiscalState)
            End Get
        End Property
        Public ReadOnly Property ReturnCode As Integer
            Get
                Return printer.ReturnCode
            End Get
        End Property
        ' Paper and cover: always fine, as no paper runs out here.
        Public ReadOnly Property PrinterStatus As Short
            Get
                Return 0
            End Get
        End Property
        Public ReadOnly Property FiscalStatus As Short
            Get
                Return printer.FiscalStatus
            End Get
        End Property
        Public Function GetExtraField(n As Integer) As String
            Return printer.GetExtraField(n)
        End Function
    End Class

End Namespace
