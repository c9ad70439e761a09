' Routes three fiscal-printer operations to the driver class that matches the configured printer
' name: a Z report over a range of report numbers, a Z report over a range of dates, and opening
' the cash drawer on the RJ11 port. Each public method compares impresoraGlobal against fixed
' model strings. It builds a new driver object for the matching family and returns that driver's
' Boolean result unchanged. Nothing is stored between calls, so the methods need no set-up order.
' A name that matches no branch returns False without any driver being created.
Imports System
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports MySql
Imports MySql.Data.MySqlClient
Imports System.IO.Ports
Imports System.Net.Mail
Imports System.Drawing.Image
Imports TfhkaNet.IF
Imports PrtFiscal_DevPrSeInst, PrtFiscal_DevPrSeInst.fTransFiscal
Imports OPOSCashDrawer
Imports System.Net.Sockets
Imports System.Management
Imports EpsonFPHostControlX
Imports RawPrinter
Partial Public Class fiscales

    ''' <summary>
    ''' Prints Z reports whose numbers fall between zeta1 and zeta2. Both bounds go to the driver as
    ''' raw strings, without parsing or range checks here. cmdorden selects one of three
    ''' driver-specific mode arguments: 0, 1, or anything else. Values such as 2, 5 or -1 all take
    ''' the third branch. For example, cmdorden = 5 on a Bixolon-family printer sends "I3M".
    ''' </summary>
    Public Function GET_ReporteZporNumeros(ByVal impresoraGlobal As String, ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdorden As Short) As Boolean

        ' All fourteen model names are served by the same Bixolon class. A match requires exact
        ' string equality, and the VB Or operator evaluates every comparison instead of stopping
        ' at the first match.
        If impresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or impresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Or impresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or impresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or impresoraGlobal = "Impresora Fiscal ACLAS" Or impresoraGlobal = "Impresora Fiscal ACLAS PP9" Or impresoraGlobal = "Impresora Fiscal OKI" Or impresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Or impresoraGlobal = "Impresora Fiscal Dascom DT230" Or impresoraGlobal = "Impresora Fiscal Custom Kube" Or impresoraGlobal = "Impresora Fiscal HKA 112" Or impresoraGlobal = "Impresora Fiscal HKA 80" Or impresoraGlobal = "Impresora Fiscal Pantum 3100DL" Or impresoraGlobal = "Impresora Fiscal STAR HSP7000" Then

            Dim objX As Bixolon = New Bixolon()

            ' Mode mapping for this family: 0 sends an empty string, 1 sends "I3S", and any other
            ' value sends "I3M".
            If cmdorden = 0 Then
                Return objX.BIO_Report_NuZeta(zeta1, zeta2, "")
            ElseIf cmdorden = 1 Then
                Return objX.BIO_Report_NuZeta(zeta1, zeta2, "I3S")
            Else
                Return objX.BIO_Report_NuZeta(zeta1, zeta2, "I3M")
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then

            ' Only the spaced spelling "BIXOLON SRP 350" reaches this branch. The hyphenated
            ' "SRP-350" matched the Bixolon group above, so the two spellings select different
            ' driver classes. The mode codes are the same as the Bixolon branch.
            Dim objX As panama_fiscal = New panama_fiscal()

            If cmdorden = 0 Then
                Return objX.Pam_BIO_Report_NuZeta(zeta1, zeta2, "")
            ElseIf cmdorden = 1 Then
                Return objX.Pam_BIO_Report_NuZeta(zeta1, zeta2, "I3S")
            Else
                Return objX.Pam_BIO_Report_NuZeta(zeta1, zeta2, "I3M")
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal PNP PF 220" Or impresoraGlobal = "Impresora Fiscal PNP PF 300" Then

            ' Both PNP models share one driver, which uses letter codes D, C and M for cmdorden 0,
            ' 1 and other values.
            Dim objX As Pnp = New Pnp()

            If cmdorden = 0 Then
                Return objX.EPReport_NuZeta(zeta1, zeta2, "D")
            ElseIf cmdorden = 1 Then
                Return objX.EPReport_NuZeta(zeta1, zeta2, "C")
            Else
                Return objX.EPReport_NuZeta(zeta1, zeta2, "M")
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then

            ' The three Epson classes each get their own branch, but all send the digit codes "0",
            ' "1" and "2" in the same cmdorden order.
            Dim objX As Epson_Ve = New Epson_Ve()

            If cmdorden = 0 Then
                Return objX.EPA_Report_NuZeta(zeta1, zeta2, "0")
            ElseIf cmdorden = 1 Then
                Return objX.EPA_Report_NuZeta(zeta1, zeta2, "1")
            Else
                Return objX.EPA_Report_NuZeta(zeta1, zeta2, "2")
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then

            Dim objX As Epson_Arg = New Epson_Arg()

            If cmdorden = 0 Then
                Return objX.EPA_Report_NuZeta(zeta1, zeta2, "0")
            ElseIf cmdorden = 1 Then
                Return objX.EPA_Report_NuZeta(zeta1, zeta2, "1")
            Else
                Return objX.EPA_Report_NuZeta(zeta1, zeta2, "2")
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then

            Dim objX As Epson_Chi = New Epson_Chi()

            If cmdorden = 0 Then
                Return objX.EPA_Report_NuZeta(zeta1, zeta2, "0")
            ElseIf cmdorden = 1 Then
                Return objX.EPA_Report_NuZeta(zeta1, zeta2, "1")
            Else
                Return objX.EPA_Report_NuZeta(zeta1, zeta2, "2")
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal BMC Camel" Or impresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then

            ' Differs from the Bixolon mapping only for cmdorden 0, which sends "I3A" instead of
            ' an empty string.
            Dim objX As BMC = New BMC()

            If cmdorden = 0 Then
                Return objX.BMC_Report_NuZeta(zeta1, zeta2, "I3A")
            ElseIf cmdorden = 1 Then
                Return objX.BMC_Report_NuZeta(zeta1, zeta2, "I3S")
            Else
                Return objX.BMC_Report_NuZeta(zeta1, zeta2, "I3M")
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal Bematech MP-20" Or impresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or impresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then

            Dim objX As Bematechm = New Bematechm()

            ' The three branches make the same call, and the Bematech method takes no mode
            ' argument, so cmdorden has no effect for these models.
            If cmdorden = 0 Then
                Return objX.BM_Report_NuZeta(zeta1, zeta2)
            ElseIf cmdorden = 1 Then
                Return objX.BM_Report_NuZeta(zeta1, zeta2)
            Else
                Return objX.BM_Report_NuZeta(zeta1, zeta2)
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal Vmax 221/222" Or impresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or impresoraGlobal = "Impresora Fiscal Vmax 280" Or impresoraGlobal = "Impresora Fiscal Vmax 580" Or impresoraGlobal = "Impresora Fiscal Vmax 300" Then

            Dim objX As VMAX = New VMAX()

            ' cmdorden 0 and 1 both send "DIA". Only other values send "MES", so 1 produces the
            ' same request as 0 here.
            If cmdorden = 0 Then
                Return objX.VMAX_Report_NuZeta(zeta1, zeta2, "DIA")
            ElseIf cmdorden = 1 Then
                Return objX.VMAX_Report_NuZeta(zeta1, zeta2, "DIA")
            Else
                Return objX.VMAX_Report_NuZeta(zeta1, zeta2, "MES")
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal Hasar" Then

            Dim objX As hasar1 = New hasar1()

            If cmdorden = 0 Then
                Return objX.HASReport_NuZeta(zeta1, zeta2, "D")
            ElseIf cmdorden = 1 Then
                Return objX.HASReport_NuZeta(zeta1, zeta2, "C")
            Else
                Return objX.HASReport_NuZeta(zeta1, zeta2, "M")
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal Hasar PA" Then

            ' Follows the Hasar letter scheme but sends "G" rather than "M" for the third case.
            Dim objX As hasar_pa = New hasar_pa()

            If cmdorden = 0 Then
                Return objX.HASReport_NuZeta(zeta1, zeta2, "D")
            ElseIf cmdorden = 1 Then
                Return objX.HASReport_NuZeta(zeta1, zeta2, "C")
            Else
                Return objX.HASReport_NuZeta(zeta1, zeta2, "G")
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal Quorion MF" Then

            Dim objX As quorion = New quorion()

            ' cmdorden 0 and the fallback both send "MF", and only 1 sends "MA". The date-range
            ' method below maps 0 differently.
            If cmdorden = 0 Then
                Return objX.QUO_Report_NuZeta(zeta1, zeta2, "MF")
            ElseIf cmdorden = 1 Then
                Return objX.QUO_Report_NuZeta(zeta1, zeta2, "MA")
            Else
                Return objX.QUO_Report_NuZeta(zeta1, zeta2, "MF")
            End If

        Else

            ' An unrecognised printer name returns False, the same value a failing driver call
            ' returns, so the caller cannot tell the two outcomes apart.
            Return False

        End If

    End Function

    ''' <summary>
    ''' Mirrors GET_ReporteZporNumeros branch for branch but calls each driver's date-range report.
    ''' zeta1 and zeta2 are passed through as unvalidated strings, so their format must be whatever
    ''' the selected driver accepts.
    ''' </summary>
    Public Function Get_ReporteZporFechas(ByVal impresoraGlobal As String, ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdorden As Short) As Boolean

        If impresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or impresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Or impresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or impresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or impresoraGlobal = "Impresora Fiscal ACLAS" Or impresoraGlobal = "Impresora Fiscal ACLAS PP9" Or impresoraGlobal = "Impresora Fiscal OKI" Or impresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Or impresoraGlobal = "Impresora Fiscal Dascom DT230" Or impresoraGlobal = "Impresora Fiscal Custom Kube" Or impresoraGlobal = "Impresora Fiscal HKA 112" Or impresoraGlobal = "Impresora Fiscal HKA 80" Or impresoraGlobal = "Impresora Fiscal Pantum 3100DL" Or impresoraGlobal = "Impresora Fiscal STAR HSP7000" Then

            Dim objX As Bixolon = New Bixolon()

            ' Same pattern as the number report, but with the I2 prefix: 0 sends an empty string,
            ' 1 sends "I2S", and other values send "I2M".
            If cmdorden = 0 Then
                Return objX.BIO_Report_fECHas(zeta1, zeta2, "")
            ElseIf cmdorden = 1 Then
                Return objX.BIO_Report_fECHas(zeta1, zeta2, "I2S")
            Else
                Return objX.BIO_Report_fECHas(zeta1, zeta2, "I2M")
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then

            ' Only the spaced "SRP 350" spelling reaches this branch. It uses the same I2 codes as
            ' the Bixolon branch.
            Dim objX As panama_fiscal = New panama_fiscal()

            If cmdorden = 0 Then
                Return objX.Pam_BIO_Report_fECHas(zeta1, zeta2, "")
            ElseIf cmdorden = 1 Then
                Return objX.Pam_BIO_Report_fECHas(zeta1, zeta2, "I2S")
            Else
                Return objX.Pam_BIO_Report_fECHas(zeta1, zeta2, "I2M")
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal PNP PF 220" Or impresoraGlobal = "Impresora Fiscal PNP PF 300" Then

            Dim objX As Pnp = New Pnp()

            ' The PNP date report keeps the D, C, M letters used by the number report.
            If cmdorden = 0 Then
                Return objX.EPReport_FechaZeta(zeta1, zeta2, "D")
            ElseIf cmdorden = 1 Then
                Return objX.EPReport_FechaZeta(zeta1, zeta2, "C")
            Else
                Return objX.EPReport_FechaZeta(zeta1, zeta2, "M")
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then

            ' The Epson classes use the same "0", "1", "2" digit codes as in the number report.
            Dim objX As Epson_Ve = New Epson_Ve()

            If cmdorden = 0 Then
                Return objX.EPA_Report_fECHas(zeta1, zeta2, "0")
            ElseIf cmdorden = 1 Then
                Return objX.EPA_Report_fECHas(zeta1, zeta2, "1")
            Else
                Return objX.EPA_Report_fECHas(zeta1, zeta2, "2")
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then

            Dim objX As Epson_Arg = New Epson_Arg()

            If cmdorden = 0 Then
                Return objX.EPA_Report_fECHas(zeta1, zeta2, "0")
            ElseIf cmdorden = 1 Then
                Return objX.EPA_Report_fECHas(zeta1, zeta2, "1")
            Else
                Return objX.EPA_Report_fECHas(zeta1, zeta2, "2")
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then

            Dim objX As Epson_Chi = New Epson_Chi()

            If cmdorden = 0 Then
                Return objX.EPA_Report_Fechas(zeta1, zeta2, "0")
            ElseIf cmdorden = 1 Then
                Return objX.EPA_Report_Fechas(zeta1, zeta2, "1")
            Else
                Return objX.EPA_Report_Fechas(zeta1, zeta2, "2")
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal BMC Camel" Or impresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then

            Dim objX As BMC = New BMC()

            ' Matches the Bixolon I2 codes except for cmdorden 0, which sends "I2A".
            If cmdorden = 0 Then
                Return objX.BMC_Report_fECHas(zeta1, zeta2, "I2A")
            ElseIf cmdorden = 1 Then
                Return objX.BMC_Report_fECHas(zeta1, zeta2, "I2S")
            Else
                Return objX.BMC_Report_fECHas(zeta1, zeta2, "I2M")
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal Bematech MP-20" Or impresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or impresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then

            Dim objX As Bematechm = New Bematechm()

            ' Every branch makes the identical call with no mode argument, so cmdorden is ignored.
            If cmdorden = 0 Then
                Return objX.BM_ReportFechas(zeta1, zeta2)
            ElseIf cmdorden = 1 Then
                Return objX.BM_ReportFechas(zeta1, zeta2)
            Else
                Return objX.BM_ReportFechas(zeta1, zeta2)
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal Vmax 221/222" Or impresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or impresoraGlobal = "Impresora Fiscal Vmax 280" Or impresoraGlobal = "Impresora Fiscal Vmax 580" Or impresoraGlobal = "Impresora Fiscal Vmax 300" Then

            Dim objX As VMAX = New VMAX()

            ' As in the number report, cmdorden 0 and 1 both request "DIA", and only other values
            ' request "MES".
            If cmdorden = 0 Then
                Return objX.VMAX_Report_fECHas(zeta1, zeta2, "DIA")
            ElseIf cmdorden = 1 Then
                Return objX.VMAX_Report_fECHas(zeta1, zeta2, "DIA")
            Else
                Return objX.VMAX_Report_fECHas(zeta1, zeta2, "MES")
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal Hasar" Then

            Dim objX As hasar1 = New hasar1()

            If cmdorden = 0 Then
                Return objX.HASReport_FechaZeta(zeta1, zeta2, "D")
            ElseIf cmdorden = 1 Then
                Return objX.HASReport_FechaZeta(zeta1, zeta2, "C")
            Else
                Return objX.HASReport_FechaZeta(zeta1, zeta2, "M")
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal Hasar PA" Then

            Dim objX As hasar_pa = New hasar_pa()

            ' Uses "G" instead of "M" for the third case, as in the number report.
            If cmdorden = 0 Then
                Return objX.HASReport_FechaZeta(zeta1, zeta2, "D")
            ElseIf cmdorden = 1 Then
                Return objX.HASReport_FechaZeta(zeta1, zeta2, "C")
            Else
                Return objX.HASReport_FechaZeta(zeta1, zeta2, "G")
            End If

        ElseIf impresoraGlobal = "Impresora Fiscal Quorion MF" Then

            Dim objX As quorion = New quorion()

            ' Here cmdorden 0 sends "MA", whereas the number report sends "MF" for 0. For example,
            ' cmdorden = 0 gives "MA" here and "MF" there. Value 1 sends "MA" in both, and other
            ' values send "MF" in both.
            If cmdorden = 0 Then
                Return objX.QUO_Report_fECHas(zeta1, zeta2, "MA")
            ElseIf cmdorden = 1 Then
                Return objX.QUO_Report_fECHas(zeta1, zeta2, "MA")
            Else
                Return objX.QUO_Report_fECHas(zeta1, zeta2, "MF")
            End If

        Else

            ' An unrecognised printer name returns False without contacting any device.
            Return False

        End If

    End Function

    ''' <summary>
    ''' Asks the selected printer driver to fire the cash drawer connected to its RJ11 port. opt1 is
    ''' optional and defaults to 0. Only the Bixolon and panama_fiscal branches forward it; every
    ''' other driver method is called without arguments.
    ''' </summary>
    Public Function Set_GavetaRj11(ByVal impresoraGlobal As String, Optional ByVal opt1 As Single = 0) As Boolean
        If impresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or impresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Or impresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or impresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or impresoraGlobal = "Impresora Fiscal ACLAS" Or impresoraGlobal = "Impresora Fiscal ACLAS PP9" Or impresoraGlobal = "Impresora Fiscal OKI" Or impresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Or impresoraGlobal = "Impresora Fiscal Dascom DT230" Or impresoraGlobal = "Impresora Fiscal Custom Kube" Or impresoraGlobal = "Impresora Fiscal HKA 112" Or impresoraGlobal = "Impresora Fiscal HKA 80" Or impresoraGlobal = "Impresora Fiscal Pantum 3100DL" Or impresoraGlobal = "Impresora Fiscal STAR HSP7000" Then

            Dim objX As Bixolon = New Bixolon()
            ' opt1 is passed on unchanged, so any meaning it has is defined by the Bixolon driver.
            Return objX.BIO_RJ11(opt1)

        ElseIf impresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then

            Dim objX As panama_fiscal = New panama_fiscal()
            Return objX.Pam_BIO_RJ11(opt1)

        ElseIf impresoraGlobal = "Impresora Fiscal PNP PF 220" Or impresoraGlobal = "Impresora Fiscal PNP PF 300" Then

            Dim objX As Pnp = New Pnp()
            ' The PNP drawer call takes no parameters, so opt1 is ignored for these models.
            Return objX.EPGavetaRJ11()

        ElseIf impresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then

            Dim objX As Epson_Ve = New Epson_Ve()
            Return objX.EPA_GavetaRJ11()

        ElseIf impresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then

            Dim objX As Epson_Arg = New Epson_Arg()
            Return objX.EPA_GavetaRJ11()

        ElseIf impresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then

            Dim objX As Epson_Chi = New Epson_Chi()
            Return objX.EPA_GavetaRJ11()

        ElseIf impresoraGlobal = "Impresora Fiscal BMC Camel" Or impresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then

            Dim objX As BMC = New BMC()
            Return objX.BMC_RJ11()

        ElseIf impresoraGlobal = "Impresora Fiscal Bematech MP-20" Then

            ' The MP-20 branch and the MP-2100/MP-4000 branch below make the same call, so all
            ' three Bematech models behave identically.
            Dim objX As Bematechm = New Bematechm()
            Return objX.BM_RJ11()

        ElseIf impresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or impresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then

            Dim objX As Bematechm = New Bematechm()
            Return objX.BM_RJ11()

        ElseIf impresoraGlobal = "Impresora Fiscal Vmax 221/222" Or impresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or impresoraGlobal = "Impresora Fiscal Vmax 280" Or impresoraGlobal = "Impresora Fiscal Vmax 580" Or impresoraGlobal = "Impresora Fiscal Vmax 300" Then

            Dim objX As VMAX = New VMAX()
            ' Every listed Vmax model, including the OLD variant, uses the same parameterless
            ' drawer call.
            Return objX.VMAX_RJ11()

        ElseIf impresoraGlobal = "Impresora Fiscal Hasar" Then

            Dim objX As hasar1 = New hasar1()
            Return objX.HASGavetaRJ11()

        ElseIf impresoraGlobal = "Impresora Fiscal Hasar PA" Then

            Dim objX As hasar_pa = New hasar_pa()
            ' Hasar PA has its own driver class but calls a method with the same name as plain
            ' Hasar.
            Return objX.HASGavetaRJ11()

        ElseIf impresoraGlobal = "Impresora Fiscal Quorion MF" Then

            Dim objX As quorion = New quorion()
            ' Quorion is the last recognised model. Any other name reaches the empty Else and the
            ' function ends without a Return, which in Visual Basic yields the Boolean default
            ' False.
            Return objX.QUO_RJ11()

        Else

        End If
    End Function


End Class
