' Routes four cash-register operations to a device-specific driver object chosen by the printer's
' full display name: drawer status, customer display text, tax-rate change and date/time change.
' Each method compares ImpresoraGlobal against fixed name strings in the same order, builds a
' fresh driver instance in the matching branch, and forwards its arguments. No state is kept
' between calls, so the methods can be called in any order. Names that match no route are ignored
' by the display method and give False from the three Boolean methods, so callers cannot tell an
' unsupported model from a False returned by a driver.
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports JalvaFen.conexion
Imports System.Net.Mail
Partial Public Class fiscales

    ''' <summary>
    ''' Only the fourteen names in the first group reach hardware: a new JalvaFen.Bixolon is built
    ''' and its BIO_CheckDrawer result is returned as is. Every other name, listed or not, returns
    ''' False, so False covers both a driver answer and a model this method never queries.
    ''' </summary>
    Public Function Get_StatusGaveta(ByVal ImpresoraGlobal As String) As Boolean
        ' Each test is a whole-string equality, and Or evaluates every operand rather than
        ' stopping at the first match; a Nothing name equals none of these literals and ends in
        ' the Else branch.
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or ImpresoraGlobal = "Impresora Fiscal ACLAS" Or ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Or ImpresoraGlobal = "Impresora Fiscal OKI" Or ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Or ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Or ImpresoraGlobal = "Impresora Fiscal Custom Kube" Or ImpresoraGlobal = "Impresora Fiscal HKA 112" Or ImpresoraGlobal = "Impresora Fiscal HKA 80" Or ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Or ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then
            Dim mf_Bixolon As JalvaFen.Bixolon = New JalvaFen.Bixolon()
            Return mf_Bixolon.BIO_CheckDrawer()

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Or ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or ImpresoraGlobal = "Impresora Fiscal Vmax 280" Or ImpresoraGlobal = "Impresora Fiscal Vmax 580" Or ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then
            Return False

        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Writes two lines to the customer display through one of three routes: the fourteen-name
    ''' group via JalvaFen.Bixolon.BIO_Visor, the spaced SRP 350 name via
    ''' panama_fiscal.Pam_BIO_Visor, and the five Vmax names via VMAX.VMAX_Visor, each with the same
    ''' trailing argument 4. Listed models without a display route leave through Exit Sub, and
    ''' unlisted names drop past End If because there is no Else; either way the call does nothing
    ''' and reports nothing to the caller.
    ''' </summary>
    Public Sub SET_DisplayVisor(ByVal ImpresoraGlobal As String, ByVal linea1str As String, ByVal Linea2str As String)
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or ImpresoraGlobal = "Impresora Fiscal ACLAS" Or ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Or ImpresoraGlobal = "Impresora Fiscal OKI" Or ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Or ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Or ImpresoraGlobal = "Impresora Fiscal Custom Kube" Or ImpresoraGlobal = "Impresora Fiscal HKA 112" Or ImpresoraGlobal = "Impresora Fiscal HKA 80" Or ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Or ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then
            Dim mf_Bixolon As JalvaFen.Bixolon = New JalvaFen.Bixolon()
            ' No length check or padding is applied to either line before this call; the strings
            ' go to the driver exactly as received.
            mf_Bixolon.BIO_Visor(linea1str, Linea2str, 4)

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
            Dim mfpan As JalvaFen.panama_fiscal = New JalvaFen.panama_fiscal
            mfpan.Pam_BIO_Visor(linea1str, Linea2str, 4)

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Then
            Exit Sub

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then
            Exit Sub

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
            Exit Sub

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then
            Exit Sub

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then
            Exit Sub

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Then
            Exit Sub

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            Exit Sub

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Then
            Exit Sub
        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then
            Exit Sub

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or ImpresoraGlobal = "Impresora Fiscal Vmax 280" Or ImpresoraGlobal = "Impresora Fiscal Vmax 580" Or ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
            ' A new VMAX instance is created on every call, so this method holds nothing between
            ' display updates.
            Dim lvmax As New VMAX

            lvmax.VMAX_Visor(linea1str, Linea2str, 4)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then
            Exit Sub

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then
            Exit Sub

        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then
            Exit Sub

        End If

    End Sub
    ''' <summary>
    ''' Sends three tax rates, t1 to t3 in that order, to the matching driver and returns its
    ''' Boolean result: the Bixolon group, the spaced SRP 350 name via panama_fiscal, both PNP names
    ''' via JalvaFen.Pnp, and both BMC names via BMC. The rates are passed unchanged, with no range
    ''' or sign check here. An unlisted name matches no branch, and with no Else the function
    ''' reaches End Function and returns the Boolean default, False.
    ''' </summary>
    Public Function SET_CambiarTasaIva(ByVal ImpresoraGlobal As String, ByVal t1 As Double, ByVal t2 As Double, ByVal t3 As Double) As Boolean
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or ImpresoraGlobal = "Impresora Fiscal ACLAS" Or ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Or ImpresoraGlobal = "Impresora Fiscal OKI" Or ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Or ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Or ImpresoraGlobal = "Impresora Fiscal Custom Kube" Or ImpresoraGlobal = "Impresora Fiscal HKA 112" Or ImpresoraGlobal = "Impresora Fiscal HKA 80" Or ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Or ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then
            Dim mf_Bixolon As JalvaFen.Bixolon = New JalvaFen.Bixolon()
            ' The driver's return value is the whole result; nothing here retries or records a
            ' False answer.
            Return mf_Bixolon.BIO_CambiarTasasIva(t1, t2, t3)

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
            Dim mfpan As JalvaFen.panama_fiscal = New JalvaFen.panama_fiscal
            Return mfpan.Pam_BIO_CambiarTasasIva(t1, t2, t3)

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Or ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then
            Dim mfpnp As JalvaFen.Pnp = New JalvaFen.Pnp
            Return mfpnp.EP_CambiatasasIval(t1, t2, t3)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Then
            ' BMC Camel and BMC TH34-EJ sit in separate branches but run identical code, each on
            ' its own new BMC instance.
            Dim bmc_fiscal1 As BMC = New BMC
            Return bmc_fiscal1.BMC_CambiarTasasIva(t1, t2, t3)

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            Dim bmc_fiscal2 As BMC = New BMC
            Return bmc_fiscal2.BMC_CambiarTasasIva(t1, t2, t3)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or ImpresoraGlobal = "Impresora Fiscal Vmax 280" Or ImpresoraGlobal = "Impresora Fiscal Vmax 580" Or ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then
            Return False

        End If
    End Function
    ''' <summary>
    ''' Passes the date and time strings unchanged to the matching driver and returns its result.
    ''' This is the widest of the three writers: besides the Bixolon, panama_fiscal, PNP and BMC
    ''' routes it adds the five Vmax names via VMAX.VMAX_CambiarFecha and both Hasar names via
    ''' hasar1.HASCambiarFecha. No parsing or format check happens here, so the strings must already
    ''' be in whatever form each driver accepts, and an unlisted name returns the default False.
    ''' </summary>
    Public Function SET_CambiarFechaHora(ByVal ImpresoraGlobal As String, ByVal tfecha As String, ByVal thora As String) As Boolean
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or ImpresoraGlobal = "Impresora Fiscal ACLAS" Or ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Or ImpresoraGlobal = "Impresora Fiscal OKI" Or ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Or ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Or ImpresoraGlobal = "Impresora Fiscal Custom Kube" Or ImpresoraGlobal = "Impresora Fiscal HKA 112" Or ImpresoraGlobal = "Impresora Fiscal HKA 80" Or ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Or ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then
            Dim mf_Bixolon As JalvaFen.Bixolon = New JalvaFen.Bixolon()
            Return mf_Bixolon.BIO_CambiarFechaHora(tfecha, thora)

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then

            Dim mfpan As JalvaFen.panama_fiscal = New JalvaFen.panama_fiscal
            Return mfpan.Pam_BIO_CambiarFechaHora(tfecha, thora)

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Or ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then
            Dim mfpnp As JalvaFen.Pnp = New JalvaFen.Pnp
            ' The PNP route calls EP_CambiarFecha, a different method name from its tax-rate
            ' counterpart, but receives the same two strings in the same order.
            Return mfpnp.EP_CambiarFecha(tfecha, thora)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Then
            Dim bmc_fiscal1 As BMC = New BMC
            Return bmc_fiscal1.BMC_CambiarFechaHora(tfecha, thora)

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            Dim bmc_fiscal2 As BMC = New BMC
            Return bmc_fiscal2.BMC_CambiarFechaHora(tfecha, thora)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Then
            Return False
        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then
            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or ImpresoraGlobal = "Impresora Fiscal Vmax 280" Or ImpresoraGlobal = "Impresora Fiscal Vmax 580" Or ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
            ' Unlike the tax-rate method, which returns False for every Vmax name, this route does
            ' reach the VMAX driver.
            Dim lvmax As New VMAX
            Return lvmax.VMAX_CambiarFecha(tfecha, thora)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then
            ' Hasar and Hasar PA both use the hasar1 class; the PA name gets no different handling
            ' in this method.
            Dim lhasar1 As hasar1 = New hasar1
            Return lhasar1.HASCambiarFecha(tfecha, thora)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then
            Dim lhasar2 As hasar1 = New hasar1
            Return lhasar2.HASCambiarFecha(tfecha, thora)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then

            ' Quorion MF is listed but has no date/time route, so it returns the same False an
            ' unknown name would.
            Return False

        End If

    End Function

End Class
