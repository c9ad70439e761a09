' STAND-IN (not vendor code). The device core that the fiscal-printer stand-ins of this folder share
' (TfhkaNet.vb, TFHKADIR.vb, EpsonFPHostControlX.vb, TM_FISCAL.vb, VMAXOCX.vb): each of them turns its
' SDK's calls into calls on this class, which keeps what a fiscal printer keeps and opens no port.
'  - Journal: <family>.journal.txt beside the program; each command received is appended as a line
'    (printer clock, then the command), and each report the printer prints is appended under it.
'  - Fiscal memory: <family>.memory.txt beside the program; the serial, the clock offset, the tax rates,
'    the last invoice / credit note / debit note numbers, the Z counter, the day's totals and one line
'    per Z report. It is read when the device is created and written when a document or a Z closes.
'  - The open document: its kind, items, total and payments (lost, like a printer's, when the program ends).
Imports System.IO
Imports System.Globalization

Friend Enum DocKind
    None
    Invoice
    CreditNote
    DebitNote
    NonFiscal
End Enum

Friend Class FiscalPrinter
    Private ReadOnly family As String
    Friend PortOpen As Boolean
    Friend Serial As String
    Friend LastInvoice, LastCredit, LastDebit, ZCounter, DayDocs As Integer
    Friend DaySales, DayCredits, DayDebits As Decimal
    Friend ReadOnly Rates(3) As Decimal
    Private clockOffset As Double
    ' One line per Z: number|date yyyyMMdd|time HHmmss|last invoice|last credit note|sales|credits|debits
    Private ReadOnly zLines As New List(Of String)

    Friend Doc As DocKind = DocKind.None
    Friend DocItems As Integer
    Friend DocTotal, DocPaid As Decimal
    Friend ReadOnly DocBase(3) As Decimal   ' amounts before tax, by rate index

    Friend Sub New(familyName As String, defaultSerial As String)
        family = familyName
        Serial = defaultSerial
        If File.Exists(MemoryFile) Then
            For Each l As String In File.ReadAllLines(MemoryFile)
                Dim p As Integer = l.IndexOf("="c)
                If p < 1 Then Continue For
                Dim k As String = l.Substring(0, p), v As String = l.Substring(p + 1)
                Select Case k
                    Case "serial" : Serial = v
                    Case "clock" : clockOffset = Dec(v)
                    Case "rates" : Dim r() As String = v.Split("|"c) : For i As Integer = 0 To 3 : Rates(i) = Dec(r(i)) : Next
                    Case "invoice" : LastInvoice = CInt(v)
                    Case "credit" : LastCredit = CInt(v)
                    Case "debit" : LastDebit = CInt(v)
                    Case "z" : ZCounter = CInt(v)
                    Case "day" : Dim d() As String = v.Split("|"c) : DayDocs = CInt(d(0)) : DaySales = Dec(d(1)) : DayCredits = Dec(d(2)) : DayDebits = Dec(d(3))
                    Case "Z" : zLines.Add(v)
                End Select
            Next
        End If
    End Sub

    Private Function FilePath(suffix As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, family & suffix)
    End Function
    Private ReadOnly Property MemoryFile As String
        Get
            Return FilePath(".memory.txt")
        End Get
    End Property

    Friend Sub Save()
        Dim l As New List(Of String) From {
            "serial=" & Serial, "clock=" & Txt(CDec(clockOffset)),
            "rates=" & String.Join("|", Array.ConvertAll(Rates, AddressOf Txt)),
            "invoice=" & LastInvoice, "credit=" & LastCredit, "debit=" & LastDebit, "z=" & ZCounter,
            "day=" & DayDocs & "|" & Txt(DaySales) & "|" & Txt(DayCredits) & "|" & Txt(DayDebits)}
        For Each z As String In zLines : l.Add("Z=" & z) : Next
        File.WriteAllLines(MemoryFile, l)
    End Sub

    ' Amounts are kept and written with the invariant culture.
    Friend Shared Function Txt(d As Decimal) As String
        Return d.ToString("0.00##", CultureInfo.InvariantCulture)
    End Function
    Private Shared Function Dec(s As String) As Decimal
        Return Decimal.Parse(s, CultureInfo.InvariantCulture)
    End Function
    ' Digits with implied decimals, as most commands carry amounts ("0000001250", 2 -> 12.50).
    Friend Shared Function Implied(digits As String, decimals As Integer) As Decimal
        Return Decimal.Parse(Trim(digits), NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture) / CDec(10 ^ decimals)
    End Function
    ' A number written by the program in its own culture ("12,50" or "12.50").
    Friend Shared Function Num(text As String) As Decimal
        Return Decimal.Parse(Trim(text).Replace(",", "."), NumberStyles.Number, CultureInfo.InvariantCulture)
    End Function

    Friend ReadOnly Property Now As Date
        Get
            Return Date.Now.AddSeconds(clockOffset)
        End Get
    End Property
    Friend Sub SetClock(value As Date)
        clockOffset = Math.Round((value - Date.Now).TotalSeconds)
        Save()
    End Sub

    Friend Sub Journal(line As String)
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In line
            If AscW(c) < 32 Then sb.Append("<" & Hex(AscW(c)).PadLeft(2, "0"c) & ">") Else sb.Append(c)
        Next
        File.AppendAllText(FilePath(".journal.txt"), Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "  " & sb.ToString() & Environment.NewLine)
    End Sub
    Private Sub Print(lines As IEnumerable(Of String))
        For Each l As String In lines : Journal("   | " & l) : Next
    End Sub

    ' ---- documents ----
    Friend Function Open(kind As DocKind) As Boolean
        If Doc <> DocKind.None Then Return False
        Doc = kind : DocItems = 0 : DocTotal = 0 : DocPaid = 0
        Array.Clear(DocBase, 0, DocBase.Length)
        Return True
    End Function
    ' A sale line of a fiscal document (opened here if none is): amount before tax and the tax rate
    ' index (0 exempt, 1..3 the programmed rates) or, when rateIndex is -1, the rate given in percent.
    Friend Function Item(kind As DocKind, amount As Decimal, rateIndex As Integer, Optional ratePercent As Decimal = 0) As Boolean
        Dim rate As Decimal = If(rateIndex >= 0, Rates(rateIndex), ratePercent)
        If Doc = DocKind.None Then Open(kind)
        If Doc <> kind Then Return False
        If rateIndex >= 0 Then DocBase(rateIndex) += amount
        DocItems += 1
        DocTotal += Math.Round(amount * (1 + rate / 100), 2)
        Return True
    End Function
    Friend ReadOnly Property FiscalOpen As Boolean
        Get
            Return Doc = DocKind.Invoice OrElse Doc = DocKind.CreditNote OrElse Doc = DocKind.DebitNote
        End Get
    End Property
    ' A discount (negative) or surcharge on the document so far.
    Friend Function Adjust(amount As Decimal) As Boolean
        If Not FiscalOpen Then Return False
        DocTotal += Math.Round(amount, 2)
        Return True
    End Function
    Friend Function Pay(amount As Decimal) As Boolean
        If Not FiscalOpen OrElse DocItems = 0 Then Return False
        DocPaid += amount
        Return True
    End Function
    ' Closes the open document, numbering it; returns its number (0 when nothing was open).
    Friend Function Close() As Integer
        Dim n As Integer
        Select Case Doc
            Case DocKind.Invoice : LastInvoice += 1 : n = LastInvoice : DaySales += DocTotal
            Case DocKind.CreditNote : LastCredit += 1 : n = LastCredit : DayCredits += DocTotal
            Case DocKind.DebitNote : LastDebit += 1 : n = LastDebit : DayDebits += DocTotal
            Case DocKind.NonFiscal : Doc = DocKind.None : Return 1
            Case Else : Return 0
        End Select
        Print({Doc.ToString() & " " & n.ToString("00000000") & "  items " & DocItems & "  total " & Txt(DocTotal) & "  paid " & Txt(DocPaid)})
        DayDocs += 1
        Doc = DocKind.None
        Save()
        Return n
    End Function
    Friend Sub Cancel()
        If Doc <> DocKind.None Then Print({Doc.ToString() & " cancelled"})
        Doc = DocKind.None
    End Sub

    ' ---- reports ----
    Private Function DayReport(title As String) As String()
        Return {title & " " & Now.ToString("dd/MM/yyyy HH:mm", CultureInfo.InvariantCulture) & "  serial " & Serial,
                "Z " & (ZCounter + 1).ToString("0000") & "  documents " & DayDocs & "  last invoice " & LastInvoice.ToString("00000000") &
                "  last credit note " & LastCredit.ToString("00000000") & "  last debit note " & LastDebit.ToString("00000000"),
                "sales " & Txt(DaySales) & "  credit notes " & Txt(DayCredits) & "  debit notes " & Txt(DayDebits)}
    End Function
    Friend Function XReport() As Boolean
        If Doc <> DocKind.None Then Return False
        Print(DayReport("X REPORT"))
        Return True
    End Function
    Friend Function ZReport() As Boolean
        If Doc <> DocKind.None Then Return False
        Print(DayReport("Z REPORT"))
        ZCounter += 1
        zLines.Add(ZCounter & "|" & Now.ToString("yyyyMMdd|HHmmss", CultureInfo.InvariantCulture) & "|" & LastInvoice & "|" & LastCredit & "|" &
                   Txt(DaySales) & "|" & Txt(DayCredits) & "|" & Txt(DayDebits))
        DayDocs = 0 : DaySales = 0 : DayCredits = 0 : DayDebits = 0
        Save()
        Return True
    End Function
    ' The Z records from the fiscal memory whose number, or date, falls in the range; printed, and
    ' returned (empty when none does).
    Friend Function MemoryReport(fromZ As Integer, toZ As Integer) As List(Of String)
        Return MemoryReport(Function(z) CInt(z(0)) >= fromZ AndAlso CInt(z(0)) <= toZ)
    End Function
    Friend Function MemoryReport(fromDate As Date, toDate As Date) As List(Of String)
        Dim a As String = fromDate.ToString("yyyyMMdd", CultureInfo.InvariantCulture), b As String = toDate.ToString("yyyyMMdd", CultureInfo.InvariantCulture)
        Return MemoryReport(Function(z) String.CompareOrdinal(z(1), a) >= 0 AndAlso String.CompareOrdinal(z(1), b) <= 0)
    End Function
    Private Function MemoryReport(fits As Func(Of String(), Boolean)) As List(Of String)
        Dim found As New List(Of String)
        For Each l As String In zLines
            Dim z() As String = l.Split("|"c)
            If fits(z) Then found.Add("Z " & CInt(z(0)).ToString("0000") & "  " & z(1) & " " & z(2) & "  last invoice " & z(3) & "  last credit note " & z(4) &
                                      "  sales " & z(5) & "  credit notes " & z(6) & "  debit notes " & z(7))
        Next
        If found.Count > 0 Then Print(found)
        Return found
    End Function
End Class
