' STAND-IN for the HKA fiscal-printer .NET SDK (TfhkaNet.dll, namespaces TfhkaNet.IF and TfhkaNet.IF.VE),
' used by the Bixolon family (Bixolon*.vb, BixolonNamespace.vb, BIXOLON_SRP_350III.vb) through
' modMaster.Impr_thfka. No vendor code: written from those callers, with only the members they use.
' No port is opened: OpenFpCtrl marks the printer reachable, and HkaDevice below reads the HKA command
' text the callers send (items, payments, documents, reports, clock, tax rates) into the state that
' FiscalPrinter keeps. Each command received is appended to TfhkaNet.journal.txt beside the program.
' HkaDevice also serves TFHKADIR.vb, the other HKA library, which speaks the same commands.
Namespace Global.TfhkaNet.[IF]

    Public Class TfhkaCommon
        Friend ReadOnly Device As New HkaDevice("TfhkaNet", "HKA0000001")

        Public Function OpenFpCtrl(port As String) As Boolean
            Return Device.Open(port)
        End Function
        Public Sub CloseFpCtrl()
            Device.Core.PortOpen = False
        End Sub
        Public Function CheckFPrinter() As Boolean
            Return Device.Core.PortOpen
        End Function
        Public Function CheckDrawer() As Boolean
            Return Device.DrawerOpen
        End Function
        Public Function GetPrinterStatus() As PrinterStatus
            If Not Device.Core.PortOpen Then Return New PrinterStatus With {.PrinterErrorCode = HkaDevice.NoAnswer}
            Return New PrinterStatus With {.PrinterStatusCode = Device.StatusCode, .PrinterErrorCode = Device.ErrorCode}
        End Function
        Public Function SendCmd(cmd As String) As Boolean
            Return Device.Send(cmd)
        End Function
    End Class

    Public Class PrinterStatus
        Public Property PrinterStatusCode As Integer
        Public Property PrinterErrorCode As Integer
    End Class

    Public Class SVPrinterData
    End Class

    ' The HKA command interpreter. Error codes are those the callers' status handlers name:
    ' &H50 bad value, &H5C command not valid now, &H89 no answer (port not open).
    Friend Class HkaDevice
        Friend Const BadValue As Integer = &H50, NotValid As Integer = &H5C, NoAnswer As Integer = &H89
        Friend ReadOnly Core As FiscalPrinter
        Friend ErrorCode As Integer
        Friend DrawerOpen As Boolean     ' set by the drawer command, until the next document starts
        Friend ReadOnly Flags(63) As Integer
        Friend Micr As String = ""
        ' Lines of the last memory report, for the libraries that upload it to a file.
        Friend LastReport As New List(Of String)

        Friend Sub New(family As String, serial As String)
            Core = New FiscalPrinter(family, serial)
        End Sub

        Friend Function Open(port As String) As Boolean
            Core.PortOpen = Trim(port) <> ""
            ErrorCode = 0
            Return Core.PortOpen
        End Function

        ' 4: idle; 5: fiscal document open; 6: non-fiscal document open (the callers accept 1 and 4 only).
        Friend ReadOnly Property StatusCode As Integer
            Get
                If Core.Doc = DocKind.None Then Return 4
                Return If(Core.FiscalOpen, 5, 6)
            End Get
        End Property

        Friend Function Send(cmd As String) As Boolean
            If Not Core.PortOpen Then ErrorCode = NoAnswer : Return False
            Core.Journal(cmd)
            ErrorCode = 0
            Dim ok As Boolean, wasIdle As Boolean = Core.Doc = DocKind.None
            Try
                ok = Run(cmd)
                ' A memory or audit report that finds nothing fails without a device error.
                If Not ok AndAlso Not cmd.StartsWith("I") AndAlso Not cmd.StartsWith("R") Then ErrorCode = NotValid
            Catch ex As Exception
                ErrorCode = BadValue
                ok = False
            End Try
            If wasIdle AndAlso Core.Doc <> DocKind.None Then DrawerOpen = False
            If Not ok Then Core.Journal("   | " & If(ErrorCode = 0, "nothing found", "error " & Hex(ErrorCode)))
            Return ok
        End Function

        Private Shared Function RateIndex(c As String) As Integer
            Dim i As Integer = " !""#".IndexOf(c)
            If i < 0 Then i = "0123".IndexOf(c)
            If i < 0 Then Throw New FormatException(c)
            Return i
        End Function

        Private Function Run(cmd As String) As Boolean
            If cmd = "" Then Return False
            Dim c As String = cmd.Substring(0, 1)
            Select Case c
                Case " ", "!", """", "#"   ' invoice item: rate, price 8+2 digits, quantity 5+3 digits, text
                    Return Core.Item(DocKind.Invoice, FiscalPrinter.Implied(Mid(cmd, 2, 10), 2) * FiscalPrinter.Implied(Mid(cmd, 12, 8), 3), RateIndex(c))
                Case "d"                   ' credit note item, same layout after the "d"
                    Return Core.Item(DocKind.CreditNote, FiscalPrinter.Implied(Mid(cmd, 3, 10), 2) * FiscalPrinter.Implied(Mid(cmd, 13, 8), 3), RateIndex(Mid(cmd, 2, 1)))
                Case "G"
                    If Mid(cmd, 2, 1) = "P" Then   ' GP-*5,00 / GP+*5,00: percentage on the subtotal
                        Return Core.Adjust(Sign(Mid(cmd, 3, 1)) * Core.DocTotal * FiscalPrinter.Num(Mid(cmd, 5)) / 100)
                    End If
                    ' G + F/C/D (invoice, credit note, debit note) + sign + rate digit + price||quantity||text
                    Dim kind As DocKind
                    Select Case Mid(cmd, 2, 1)
                        Case "F" : kind = DocKind.Invoice
                        Case "C" : kind = DocKind.CreditNote
                        Case "D" : kind = DocKind.DebitNote
                        Case Else : Return True
                    End Select
                    Dim parts() As String = Split(Mid(cmd, 5), "||")
                    Return Core.Item(kind, Sign(Mid(cmd, 3, 1)) * FiscalPrinter.Num(parts(0)) * FiscalPrinter.Num(parts(1)), RateIndex(Mid(cmd, 4, 1)))
                Case "p"                   ' p-1000 / p+1000: percentage with two implied decimals
                    Return Core.Adjust(Sign(Mid(cmd, 2, 1)) * Core.DocTotal * FiscalPrinter.Implied(Mid(cmd, 3), 2) / 100)
                Case "3"                   ' subtotal
                    Return Core.FiscalOpen
                Case "1"                   ' 1NN: the whole amount paid with method NN; closes the document
                    If cmd.Length <> 3 OrElse Not IsNumeric(cmd) Then Return True
                    If Not Core.Pay(Core.DocTotal - Core.DocPaid) Then Return False
                    Return Core.Close() > 0
                Case "2"                   ' 2NN + amount 10+2 digits: partial payment; closes once paid
                    If cmd.Length <> 15 Then Return True
                    If Not Core.Pay(FiscalPrinter.Implied(Mid(cmd, 4), 2)) Then Return False
                    If Core.DocPaid >= Core.DocTotal Then Core.Close()
                    Return True
                Case "7"                   ' cancel the open document
                    Core.Cancel()
                    Return True
                Case "0", "w"              ' open the cash drawer
                    DrawerOpen = True
                    Return True
                Case "8"                   ' 80x text: non-fiscal document line; 810: close it
                    If cmd.StartsWith("810") Then
                        Return Core.Doc = DocKind.NonFiscal AndAlso Core.Close() > 0
                    ElseIf cmd.StartsWith("80") Then
                        If Core.Doc = DocKind.None Then Core.Open(DocKind.NonFiscal)
                        Return Core.Doc = DocKind.NonFiscal
                    End If
                Case "I"
                    Select Case Left(cmd, 3)
                        Case "I0X" : Return Core.XReport()
                        Case "I0Z" : Return Core.ZReport()
                        Case "I3S", "I3M"  ' memory report by Z number: 6 + 6 digits
                            LastReport = Core.MemoryReport(CInt(Mid(cmd, 4, 6)), CInt(Mid(cmd, 10, 6)))
                            Return LastReport.Count > 0
                        Case "I2S", "I2M"  ' memory report by date: ddMMyy + ddMMyy
                            LastReport = Core.MemoryReport(Day6(Mid(cmd, 4, 6)), Day6(Mid(cmd, 10, 6)))
                            Return LastReport.Count > 0
                    End Select
                Case "R"                   ' R + F/C/D + from + to (7 digits each): reprint from the journal; RK + customer id
                    If Mid(cmd, 2, 1) = "K" Then Return True
                    Dim last As Integer = Core.LastInvoice
                    If Mid(cmd, 2, 1) = "C" Then last = Core.LastCredit
                    If Mid(cmd, 2, 1) = "D" Then last = Core.LastDebit
                    Dim a As Integer = CInt(Mid(cmd, 3, 7)), b As Integer = CInt(Mid(cmd, 10, 7))
                    Return Core.Doc = DocKind.None AndAlso a >= 1 AndAlso a <= b AndAlso a <= last
                Case "P"
                    Select Case Left(cmd, 2)
                        Case "PG"          ' date ddMMyy
                            Dim d As Date = Day6(Mid(cmd, 3, 6))
                            Core.SetClock(d + Core.Now.TimeOfDay)
                        Case "PF"          ' time HHmmss
                            Dim t As String = Mid(cmd, 3, 6)
                            Core.SetClock(Core.Now.Date.AddHours(CInt(Left(t, 2))).AddMinutes(CInt(Mid(t, 3, 2))).AddSeconds(CInt(Mid(t, 5, 2))))
                        Case "PT"          ' tax rates: 0 + 4 digits, three times
                            For i As Integer = 1 To 3
                                Core.Rates(i) = FiscalPrinter.Implied(Mid(cmd, 4 + (i - 1) * 5, 4), 2)
                            Next
                            Core.Save()
                    End Select
                Case "?"                   ' read the cheque band: no cheque is ever in the slip
                    Micr = ""
                    Return False
            End Select
            Return True
        End Function

        Private Shared Function Sign(s As String) As Integer
            Return If(s = "-", -1, 1)
        End Function
        Friend Shared Function Day6(ddMMyy As String) As Date
            Return New Date(2000 + CInt(Mid(ddMMyy, 5, 2)), CInt(Mid(ddMMyy, 3, 2)), CInt(Left(ddMMyy, 2)))
        End Function
    End Class

End Namespace

Namespace Global.TfhkaNet.[IF].VE

    Public Class Tfhka
        Inherits TfhkaNet.IF.TfhkaCommon

        Public Function GetS1PrinterData() As S1PrinterData
            If Not Device.Core.PortOpen Then Throw New InvalidOperationException("No answer from the fiscal printer")
            Dim p As FiscalPrinter = Device.Core
            Return New S1PrinterData With {.CurrentPrinterDateTime = p.Now, .RegisteredMachineNumber = p.Serial,
                .LastInvoiceNumber = p.LastInvoice, .LastCreditNoteNumber = p.LastCredit, .LastDebitNoteNumber = p.LastDebit,
                .DailyClosureCounter = p.ZCounter, .TotalDailySales = CDbl(p.DaySales)}
        End Function
        Public Function GetS3PrinterData() As S3PrinterData
            If Not Device.Core.PortOpen Then Throw New InvalidOperationException("No answer from the fiscal printer")
            Return New S3PrinterData With {.AllSystemFlags = CType(Device.Flags.Clone(), Integer())}
        End Function
        Public Function GetS6PrinterData() As S6PrinterData
            If Not Device.Core.PortOpen Then Throw New InvalidOperationException("No answer from the fiscal printer")
            ' A cheque sits in the slip, as the operator places it before asking for the slip.
            Return New S6PrinterData With {.Bit_Slip = 1}
        End Function
        Public Function GetS7PrinterData() As S7PrinterData
            If Not Device.Core.PortOpen Then Throw New InvalidOperationException("No answer from the fiscal printer")
            Return New S7PrinterData With {.MICR = Device.Micr}
        End Function

        Public Sub PrintXReport()
            Report("I0X")
        End Sub
        Public Sub PrintZReport()
            Report("I0Z")
        End Sub
        Public Sub PrintZReport(fromZ As Integer, toZ As Integer)
            Report("I3S" & fromZ.ToString("000000") & toZ.ToString("000000"))
        End Sub
        Public Sub PrintZReport(fromDate As Date, toDate As Date)
            Report("I2S" & fromDate.ToString("ddMMyy") & toDate.ToString("ddMMyy"))
        End Sub
        Private Sub Report(cmd As String)
            If Not Device.Send(cmd) Then Throw New InvalidOperationException("The fiscal printer refused " & cmd)
        End Sub
    End Class

    Public Class S1PrinterData
        Public Property CurrentPrinterDateTime As Date
        Public Property RegisteredMachineNumber As String
        Public Property LastInvoiceNumber As Integer
        Public Property LastCreditNoteNumber As Integer
        Public Property LastDebitNoteNumber As Integer
        Public Property DailyClosureCounter As Integer
        Public Property TotalDailySales As Double
    End Class
    Public Class S3PrinterData
        Public Property AllSystemFlags As Integer()
    End Class
    Public Class S6PrinterData
        Public Property Bit_Slip As Integer
    End Class
    Public Class S7PrinterData
        Public Property MICR As String
    End Class
    Public Class ReportData
    End Class

End Namespace
