' Routes four fiscal-printer operations to a driver class chosen by the printer's display name:
' sending a flag message, printing the programming report, reading date and time, and closing
' ports. Each method runs the name through an If/ElseIf chain of fixed strings, creates a new
' driver object inside the matching branch and calls that driver's method. No fields are shared
' and nothing is kept between calls in this code. A name absent from every list, or one whose
' branch is empty, falls through without any call, so the methods differ mainly in which groups
' have a body.
Imports System.Data.OleDb
Imports System.ServiceModel
Imports System.Threading.Thread
Imports TFHKADIR
Imports TfhkaNet.NET.IF
Imports PrtFiscal_DevPrSeInst.Controls

Partial Public Class fiscales

    ''' <summary>
    ''' The branch is chosen only by comparing ImpresoraGlobal with the listed strings, so the name
    ''' must equal one of them exactly; the Or chain tests every string, and any true result enters
    ''' the branch. Only three groups do anything here: the fourteen-name group, the panama_fiscal
    ''' name and the two-name group near the middle. All other listed names and all unlisted names
    ''' return without sending anything and without an error.
    ''' </summary>
    Sub SET_AsignarFlats(ByVal ImpresoraGlobal As String, ByVal mensajea As String)
        '-------------------------------------------------------------------------------
        ' Sends the flag message to the selected fiscal printer.
        '-------------------------------------------------------------------------------

        If ImpresoraGlobal = ("Impresora Fiscal BIXOLON SRP-270") _
        Or ImpresoraGlobal = ("Impresora Fiscal BIXOLON SRP-280") _
        Or ImpresoraGlobal = ("Impresora Fiscal BIXOLON SRP-350") _
        Or ImpresoraGlobal = ("Impresora Fiscal BIXOLON SRP-812") _
        Or ImpresoraGlobal = ("Impresora Fiscal ACLAS") _
        Or ImpresoraGlobal = ("Impresora Fiscal ACLAS PP9") _
        Or ImpresoraGlobal = ("Impresora Fiscal OKI") _
        Or ImpresoraGlobal = ("Impresora Fiscal Dascom Tally 1125") _
        Or ImpresoraGlobal = ("Impresora Fiscal Dascom DT230") _
        Or ImpresoraGlobal = ("Impresora Fiscal Custom Kube") _
        Or ImpresoraGlobal = ("Impresora Fiscal HKA 112") _
        Or ImpresoraGlobal = ("Impresora Fiscal HKA 80") _
        Or ImpresoraGlobal = ("Impresora Fiscal Pantum 3100DL") _
        Or ImpresoraGlobal = ("Impresora Fiscal STAR HSP7000") Then
            ' The fourteen names share one driver class, and the same fourteen strings are
            ' repeated in all four methods. A new model that speaks this protocol has to be added
            ' to every chain. Otherwise it might, for example, receive flags but get False from
            ' Get_fechayhoraPF.
            Dim bxn As New Bixolon
            ' mensajea goes out first and the fixed command "A" follows on the same instance. This
            ' branch and the panama_fiscal branch keep that order, and each makes both sends
            ' through a single object.
            bxn.BIO_Enviar(mensajea)
            bxn.BIO_Enviar("A")
        ElseIf ImpresoraGlobal = ("Impresora Fiscal BIXOLON SRP 350") Then
            ' The name here has a space before 350, while the first group lists the same model
            ' with a hyphen. The hyphenated name reaches the first group's driver and this
            ' spelling reaches panama_fiscal, so the two spellings are not interchangeable.
            Dim pfn As New panama_fiscal
            ' This is the same two-step sequence as the first group, message and then "A", sent
            ' through panama_fiscal's own send method.
            pfn.Pam_BIO_Enviar(mensajea)
            pfn.Pam_BIO_Enviar("A")
        ElseIf ImpresoraGlobal = ("Impresora Fiscal PNP PF 220") _
        Or ImpresoraGlobal = ("Impresora Fiscal PNP PF 300") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Epson TM-T88IV Fi") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Epson TM-U220AFii ARG") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Epson TM-T88IV CHI") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal BMC Camel") _
        Or ImpresoraGlobal = ("Impresora Fiscal BMC TH34-EJ") Then
            ' For these two names only mensajea is sent. No trailing "A" follows, unlike in the
            ' two branches above, so callers that rely on "A" being sent do not get it for this
            ' group.
            Dim bmcPrinter As New BMC
            bmcPrinter.BMC_Enviar(mensajea)
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Bematech MP-20") _
        Or ImpresoraGlobal = ("Impresora Fiscal Bematech MP-2100") _
        Or ImpresoraGlobal = ("Impresora Fiscal Bematech MP-4000") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Vmax 221/222") _
        Or ImpresoraGlobal = ("Impresora Fiscal Vmax 221/222 OLD") _
        Or ImpresoraGlobal = ("Impresora Fiscal Vmax 280") _
        Or ImpresoraGlobal = ("Impresora Fiscal Vmax 580") _
        Or ImpresoraGlobal = ("Impresora Fiscal Vmax 300") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Hasar") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Hasar PA") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Quorion MF") Then
        End If
    End Sub

    ''' <summary>
    ''' Name matching works as in SET_AsignarFlats. Each of the same three groups sends only the
    ''' single command "D", with no message before it. One name of a three-name group has its own
    ''' branch here, but that branch is empty like its neighbour, so behaviour is unchanged.
    ''' </summary>
    Sub SET_ImprimirProg(ByVal ImpresoraGlobal As String)
        '-------------------------------------------------------------------------------
        ' Prints the programming report on the selected fiscal printer.
        '-------------------------------------------------------------------------------

        If ImpresoraGlobal = ("Impresora Fiscal BIXOLON SRP-270") _
        Or ImpresoraGlobal = ("Impresora Fiscal BIXOLON SRP-280") _
        Or ImpresoraGlobal = ("Impresora Fiscal BIXOLON SRP-350") _
        Or ImpresoraGlobal = ("Impresora Fiscal BIXOLON SRP-812") _
        Or ImpresoraGlobal = ("Impresora Fiscal ACLAS") _
        Or ImpresoraGlobal = ("Impresora Fiscal ACLAS PP9") _
        Or ImpresoraGlobal = ("Impresora Fiscal OKI") _
        Or ImpresoraGlobal = ("Impresora Fiscal Dascom Tally 1125") _
        Or ImpresoraGlobal = ("Impresora Fiscal Dascom DT230") _
        Or ImpresoraGlobal = ("Impresora Fiscal Custom Kube") _
        Or ImpresoraGlobal = ("Impresora Fiscal HKA 112") _
        Or ImpresoraGlobal = ("Impresora Fiscal HKA 80") _
        Or ImpresoraGlobal = ("Impresora Fiscal Pantum 3100DL") _
        Or ImpresoraGlobal = ("Impresora Fiscal STAR HSP7000") Then
            ' A fresh driver instance is created just to send "D". Nothing from an earlier
            ' SET_AsignarFlats call is reused in this code.
            Dim bxn As New Bixolon
            bxn.BIO_Enviar("D")
        ElseIf ImpresoraGlobal = ("Impresora Fiscal BIXOLON SRP 350") Then
            ' Only the space-separated spelling arrives here. The hyphenated spelling was already
            ' taken by the first branch.
            Dim pfn As New panama_fiscal
            pfn.Pam_BIO_Enviar("D")
        ElseIf ImpresoraGlobal = ("Impresora Fiscal PNP PF 220") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal PNP PF 300") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Epson TM-T88IV Fi") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Epson TM-U220AFii ARG") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Epson TM-T88IV CHI") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal BMC Camel") _
        Or ImpresoraGlobal = ("Impresora Fiscal BMC TH34-EJ") Then
            ' This two-name group receives "D" through the same send method that SET_AsignarFlats
            ' uses for its message.
            Dim bmcPrinter As New BMC
            bmcPrinter.BMC_Enviar("D")
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Bematech MP-20") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Bematech MP-2100") _
        Or ImpresoraGlobal = ("Impresora Fiscal Bematech MP-4000") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Vmax 221/222") _
        Or ImpresoraGlobal = ("Impresora Fiscal Vmax 221/222 OLD") _
        Or ImpresoraGlobal = ("Impresora Fiscal Vmax 280") _
        Or ImpresoraGlobal = ("Impresora Fiscal Vmax 580") _
        Or ImpresoraGlobal = ("Impresora Fiscal Vmax 300") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Hasar") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Hasar PA") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Quorion MF") Then
        End If
    End Sub

    ''' <summary>
    ''' Every branch here has a driver call, so this is the only one of the four operations that
    ''' reaches all listed groups. The result is whatever Boolean the chosen driver's date method
    ''' returns. A name that matches nothing leaves the function value at its default. For example,
    ''' a listed name with a trailing space added matches no string and yields False.
    ''' </summary>
    Function Get_fechayhoraPF(ByVal ImpresoraGlobal As String) As Boolean
        '-------------------------------------------------------------------------------
        ' Reads the date and time of the selected fiscal printer.
        ' Returns the result of the printer driver, False for unknown printers.
        '-------------------------------------------------------------------------------

        If ImpresoraGlobal = ("Impresora Fiscal BIXOLON SRP-270") _
        Or ImpresoraGlobal = ("Impresora Fiscal BIXOLON SRP-280") _
        Or ImpresoraGlobal = ("Impresora Fiscal BIXOLON SRP-350") _
        Or ImpresoraGlobal = ("Impresora Fiscal BIXOLON SRP-812") _
        Or ImpresoraGlobal = ("Impresora Fiscal ACLAS") _
        Or ImpresoraGlobal = ("Impresora Fiscal ACLAS PP9") _
        Or ImpresoraGlobal = ("Impresora Fiscal OKI") _
        Or ImpresoraGlobal = ("Impresora Fiscal Dascom Tally 1125") _
        Or ImpresoraGlobal = ("Impresora Fiscal Dascom DT230") _
        Or ImpresoraGlobal = ("Impresora Fiscal Custom Kube") _
        Or ImpresoraGlobal = ("Impresora Fiscal HKA 112") _
        Or ImpresoraGlobal = ("Impresora Fiscal HKA 80") _
        Or ImpresoraGlobal = ("Impresora Fiscal Pantum 3100DL") _
        Or ImpresoraGlobal = ("Impresora Fiscal STAR HSP7000") Then
            ' The function result is assigned through the function name rather than Return, so
            ' execution still reaches End If and End Function normally.
            Dim bxn As New Bixolon
            Get_fechayhoraPF = bxn.BIO_fechaPrinter()
        ElseIf ImpresoraGlobal = ("Impresora Fiscal BIXOLON SRP 350") Then
            Dim pfn As New panama_fiscal
            Get_fechayhoraPF = pfn.Pam_BIO_fechaPrinter()
        ElseIf ImpresoraGlobal = ("Impresora Fiscal PNP PF 220") _
        Or ImpresoraGlobal = ("Impresora Fiscal PNP PF 300") Then
            ' These two names share one driver for the date read, although the flag, report and
            ' close operations have empty branches for them.
            Dim pnpPrinter As New Pnp
            Get_fechayhoraPF = pnpPrinter.EPfechaPrinter()
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Epson TM-T88IV Fi") Then
            ' Each of the three names in this run gets its own driver class, even though all three
            ' expose a method with the same name, EPA_FechaPrinter.
            Dim eptffi As New Epson_Ve
            Get_fechayhoraPF = eptffi.EPA_FechaPrinter()
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Epson TM-U220AFii ARG") Then
            Dim eptfb As New Epson_Arg
            Get_fechayhoraPF = eptfb.EPA_FechaPrinter()
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Epson TM-T88IV CHI") Then
            Dim eptfc As New Epson_Chi
            Get_fechayhoraPF = eptfc.EPA_FechaPrinter()
        ElseIf ImpresoraGlobal = ("Impresora Fiscal BMC Camel") _
        Or ImpresoraGlobal = ("Impresora Fiscal BMC TH34-EJ") Then
            Dim bmcPrinter As New BMC
            Get_fechayhoraPF = bmcPrinter.BMC_fechaPrinter()
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Bematech MP-20") _
        Or ImpresoraGlobal = ("Impresora Fiscal Bematech MP-2100") _
        Or ImpresoraGlobal = ("Impresora Fiscal Bematech MP-4000") Then
            ' All three names of this group use one driver here, while the report operation splits
            ' them into two empty branches.
            Dim beMAR As New Bematechm
            Get_fechayhoraPF = beMAR.BM_FechaPrinter()
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Vmax 221/222") _
        Or ImpresoraGlobal = ("Impresora Fiscal Vmax 221/222 OLD") _
        Or ImpresoraGlobal = ("Impresora Fiscal Vmax 280") _
        Or ImpresoraGlobal = ("Impresora Fiscal Vmax 580") _
        Or ImpresoraGlobal = ("Impresora Fiscal Vmax 300") Then
            ' Five names, including the OLD variant, share one driver and one date method.
            Dim vmaxPrinter As New VMAX
            Get_fechayhoraPF = vmaxPrinter.VMAX_fechaPrinter()
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Hasar") Then
            Dim has As New hasar1
            Get_fechayhoraPF = has.HASfechaPrinter()
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Hasar PA") Then
            ' This branch creates the same driver class as the branch above and calls the same
            ' method. The two names therefore behave identically here even though they are tested
            ' separately.
            Dim hasP As New hasar1
            Get_fechayhoraPF = hasP.HASfechaPrinter()
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Quorion MF") Then
            ' This last group is reached only after every earlier comparison has failed. A name
            ' that also fails here leaves False.
            Dim quo As New quorion
            Get_fechayhoraPF = quo.QUO_fechaPrinter()
        End If
    End Function

    ''' <summary>
    ''' Four branches have no body here: the two-name group after panama_fiscal, the three-name
    ''' group after the two-name driver group, and the two single-name branches before the last one.
    ''' For those names this method closes nothing. All other groups close through a new driver
    ''' instance created inside the branch.
    ''' </summary>
    Sub Set_CerrarPuertos(ByVal ImpresoraGlobal As String)
        '-------------------------------------------------------------------------------
        ' Closes the ports of the selected fiscal printer.
        '-------------------------------------------------------------------------------

        If ImpresoraGlobal = ("Impresora Fiscal BIXOLON SRP-270") _
        Or ImpresoraGlobal = ("Impresora Fiscal BIXOLON SRP-280") _
        Or ImpresoraGlobal = ("Impresora Fiscal BIXOLON SRP-350") _
        Or ImpresoraGlobal = ("Impresora Fiscal BIXOLON SRP-812") _
        Or ImpresoraGlobal = ("Impresora Fiscal ACLAS") _
        Or ImpresoraGlobal = ("Impresora Fiscal ACLAS PP9") _
        Or ImpresoraGlobal = ("Impresora Fiscal OKI") _
        Or ImpresoraGlobal = ("Impresora Fiscal Dascom Tally 1125") _
        Or ImpresoraGlobal = ("Impresora Fiscal Dascom DT230") _
        Or ImpresoraGlobal = ("Impresora Fiscal Custom Kube") _
        Or ImpresoraGlobal = ("Impresora Fiscal HKA 112") _
        Or ImpresoraGlobal = ("Impresora Fiscal HKA 80") _
        Or ImpresoraGlobal = ("Impresora Fiscal Pantum 3100DL") _
        Or ImpresoraGlobal = ("Impresora Fiscal STAR HSP7000") Then
            ' The close call is made on a new instance and takes no arguments, so which port it
            ' closes is decided inside the driver, not by anything passed from here.
            Dim bxn As New Bixolon
            bxn.BIO_Closeport()
        ElseIf ImpresoraGlobal = ("Impresora Fiscal BIXOLON SRP 350") Then
            Dim pfn As New panama_fiscal
            pfn.Pam_BIO_Closeport()
        ElseIf ImpresoraGlobal = ("Impresora Fiscal PNP PF 220") _
        Or ImpresoraGlobal = ("Impresora Fiscal PNP PF 300") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Epson TM-T88IV Fi") Then
            ' The three names in this run each close through their own driver class, matching the
            ' split used for reading the date.
            Dim eptffi As New Epson_Ve
            eptffi.EPA_Closeport()
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Epson TM-U220AFii ARG") Then
            Dim eptfb As New Epson_Arg
            eptfb.EPA_Closeport()
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Epson TM-T88IV CHI") Then
            Dim eptfc As New Epson_Chi
            eptfc.EPA_Closeport()
        ElseIf ImpresoraGlobal = ("Impresora Fiscal BMC Camel") _
        Or ImpresoraGlobal = ("Impresora Fiscal BMC TH34-EJ") Then
            Dim bmcPrinter As New BMC
            bmcPrinter.BMC_Closeport()
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Bematech MP-20") _
        Or ImpresoraGlobal = ("Impresora Fiscal Bematech MP-2100") _
        Or ImpresoraGlobal = ("Impresora Fiscal Bematech MP-4000") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Vmax 221/222") _
        Or ImpresoraGlobal = ("Impresora Fiscal Vmax 221/222 OLD") _
        Or ImpresoraGlobal = ("Impresora Fiscal Vmax 280") _
        Or ImpresoraGlobal = ("Impresora Fiscal Vmax 580") _
        Or ImpresoraGlobal = ("Impresora Fiscal Vmax 300") Then
            Dim vmaxPrinter As New VMAX
            vmaxPrinter.VMAX_Closeport()
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Hasar") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Hasar PA") Then
        ElseIf ImpresoraGlobal = ("Impresora Fiscal Quorion MF") Then
            ' This group calls two close methods on the same instance, one after the other.
            ' Neither return value is examined, so the second call runs whatever the first one
            ' did.
            Dim quo As New quorion
            quo.QUO_Closeport()
            quo.QUO_CloseIP_port()
        End If
    End Sub

End Class
