' STAND-IN for the HKA fiscal-printer library TFHKADIR (model "BIXOLON SRP 350", panama_fiscal.vb through
' modMaster.tfhkt). No vendor code: written from panama_fiscal.vb, with only the members it uses. It speaks
' the same HKA commands as TfhkaNet, so it runs them through the HkaDevice of TfhkaNet.vb; its own state
' and journal are TFHKADIR.memory.txt and TFHKADIR.journal.txt beside the program. No port is opened.

Namespace Global.TFHKADIR

    Public Class Tfhka
        Private ReadOnly Device As New TfhkaNet.IF.HkaDevice("TFHKADIR", "HKP0000001")
        Private s1 As S1PrinterData

        ' The port the program names when it creates the object; OpenFpctrl names the one it uses.
        Public Sub New(port As String)
        End Sub

        Public Function OpenFpctrl(port As String) As Boolean
            Return Device.Open(port)
        End Function
        Public Sub CloseFpctrl()
            Device.Core.PortOpen = False
        End Sub
        Public Function CheckFprinter() As Boolean
            Return Device.Core.PortOpen
        End Function
        Public Function SendCmd(cmd As String) As Boolean
            Return Device.Send(cmd)
        End Function
        ' Sends each line of the file as a command, in order, up to the first one refused; returns how
        ' many were accepted.
        Public Function SendFileCmd(file As String) As Integer
            Dim n As Integer
            For Each l As String In IO.File.ReadAllLines(file)
                If l = "" Then Continue For
                If Not Device.Send(l) Then Exit For
                n += 1
            Next
            Return n
        End Function
        ' Runs a report command and writes what it reports to the file.
        Public Function UploadReportCmd(cmd As String, file As String) As Boolean
            If Not Device.Send(cmd) Then Return False
            IO.File.WriteAllLines(file, Device.LastReport)
            Return True
        End Function
        Public Function getPrinterStatus() As PrinterStatus
            Return New PrinterStatus With {.PrinterErrorCode = If(Device.Core.PortOpen, Device.ErrorCode, TfhkaNet.IF.HkaDevice.NoAnswer)}
        End Function
        Public Sub getS1PrinterData()
            If Not Device.Core.PortOpen Then Throw New InvalidOperationException("No answer from the fiscal printer")
            Dim p As FiscalPrinter = Device.Core
            s1 = New S1PrinterData With {.Time = p.Now, .Serial = p.Serial, .Z = p.ZCounter, .Invoice = p.LastInvoice, .Credit = p.LastCredit, .Debit = p.LastDebit}
        End Sub
        ' The data read by the last getS1PrinterData.
        Public ReadOnly Property S1Estado1 As S1PrinterData
            Get
                Return s1
            End Get
        End Property
    End Class

    Public Class PrinterStatus
        Public Property PrinterErrorCode As Integer
    End Class

    Public Class S1PrinterData
        Friend Time As Date, Serial As String, Z, Invoice, Credit, Debit As Integer
        Public Function getCurrentPrinterDateTime() As Date
            Return Time
        End Function
        Public Function getRegisteredMachineNumber() As String
            Return Serial
        End Function
        Public Function getDailyClosureCounter() As Integer
            Return Z
        End Function
        Public Function getLastInvoiceNumber() As Integer
            Return Invoice
        End Function
        Public Function getLastNCNumber() As Integer
            Return Credit
        End Function
        Public Function getLastNDNumber() As Integer
            Return Debit
        End Function
    End Class

End Namespace
