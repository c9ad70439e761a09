Imports MySql.Data.MySqlClient
Imports PrtFiscal_DevPrSeInst
Imports System.Drawing.Printing

Partial Public Class fiscales
    ''' <summary>
    ''' Picks the driver and line width from the configured model name and returns the driver's
    ''' result. A name with no branch falls to the empty Else, so nothing prints and the function
    ''' returns False, the default Boolean result. An empty DETPAGO is not checked here and is
    ''' handed to the driver as is.
    ''' </summary>
    Public Function Set_RecibodePago(ByVal ImpresoraGlobal As String, ByVal DETPAGO As String) As Boolean
        ' Each comparison is against the whole configured name, so a name spelled differently from
        ' every branch is treated as an unknown model.
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Then
            ' Each call builds a new driver object that only this local holds, so no driver state
            ' carries over between receipts.
            Dim bixo As New Bixolon
            ' The second argument is the model's line width: 42 here, 56 for the wider
            ' Bixolon-driven models below, and up to 80.
            Set_RecibodePago = bixo.BIO_ReciboPago(DETPAGO, 42)
        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or
               ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or
               ImpresoraGlobal = "Impresora Fiscal Custom Kube" Or
               ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Or
               ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Then
            ' The hyphenated name "BIXOLON SRP-350" is matched here and goes to the Bixolon
            ' driver. The spaced name "BIXOLON SRP 350" further down is a different string and
            ' reaches panama_fiscal instead, though both use 56 columns.
            Dim bixo As New Bixolon
            Set_RecibodePago = bixo.BIO_ReciboPago(DETPAGO, 56)

        ElseIf ImpresoraGlobal = "Impresora Fiscal HKA 112" Or
        ImpresoraGlobal = "Impresora Fiscal HKA 80" Then
            ' Both HKA names print at 61 columns, the only model group given that width.
            Dim bixo As New Bixolon
            Set_RecibodePago = bixo.BIO_ReciboPago(DETPAGO, 61)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Then
            ' The Pantum model shares the 78-column width with the PNP PF 300, but the two go
            ' through different driver classes.
            Dim bixo As New Bixolon
            Set_RecibodePago = bixo.BIO_ReciboPago(DETPAGO, 78)

        ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS" Then
            ' Plain "ACLAS" gets 35 columns, the same narrow width as the BMC Camel. Because every
            ' test compares the whole name, "ACLAS PP9" never lands here, whatever the branch
            ' order.
            Dim bixo As New Bixolon
            Set_RecibodePago = bixo.BIO_ReciboPago(DETPAGO, 35)
        ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Then
            ' The PP9 variant is wider than plain ACLAS: 48 against 35.
            Dim bixo As New Bixolon
            Set_RecibodePago = bixo.BIO_ReciboPago(DETPAGO, 48)
        ElseIf ImpresoraGlobal = "Impresora Fiscal OKI" Or
          ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Then
            ' OKI and Dascom Tally models use the Bixolon driver at 80 columns.
            Dim oki As New Bixolon
            ' The "Dascom Tally 1125_OLD" name is matched only in Set_RecibosPOS. Here it falls to
            ' the empty Else and the function returns False.
            Set_RecibodePago = oki.BIO_ReciboPago(DETPAGO, 80)
        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
            ' panama_fiscal is reached only by the name with a space before "350". Its method is
            ' named Pam_BIO_ReciboPago rather than BIO_ReciboPago.
            Dim pana As New panama_fiscal
            Set_RecibodePago = pana.Pam_BIO_ReciboPago(DETPAGO, 56)
        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Then
            ' One Pnp class serves both PNP models, and only the width changes, 38 for the PF 220.
            Dim pnpImp As New Pnp
            Set_RecibodePago = pnpImp.EP_ReciboPago(DETPAGO, 38)

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then
            ' The PF 300 gets 78 columns through the same EP_ReciboPago method as the PF 220.
            Dim pnpImp As New Pnp
            Set_RecibodePago = pnpImp.EP_ReciboPago(DETPAGO, 78)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
            ' The Epson, Bematech and Quorion drivers take no width argument.
            Dim epson As New Epson_Ve
            ' Three separate Epson classes (Epson_Ve, Epson_Arg, Epson_Chi) are chosen by the
            ' suffix at the end of the model name. Each exposes an EPA_ReciboPago that takes only
            ' the text.
            Set_RecibodePago = epson.EPA_ReciboPago(DETPAGO)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then
            ' This ARG branch exists only for payment receipts, so a change to Epson_Arg has no
            ' effect on card receipts.
            Dim epsonA As New Epson_Arg
            Set_RecibodePago = epsonA.EPA_ReciboPago(DETPAGO)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then
            ' Like the ARG branch, the CHI branch has no counterpart in Set_RecibosPOS.
            Dim epsonC As New Epson_Chi
            Set_RecibodePago = epsonC.EPA_ReciboPago(DETPAGO)
        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Then
            ' The BMC driver receives 35 columns for the Camel and 56 for the TH34-EJ.
            Dim bmcImp As New BMC
            Set_RecibodePago = bmcImp.BMC_ReciboPago(DETPAGO, 35)
        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            Dim bmcImp As New BMC
            Set_RecibodePago = bmcImp.BMC_ReciboPago(DETPAGO, 56)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Then
            ' Both Bematech branches make the identical BM_ReciboPago call with no width. The
            ' MP-20, MP-2100 and MP-4000 therefore behave alike here.
            Dim bema As New Bematechm
            Set_RecibodePago = bema.BM_ReciboPago(DETPAGO)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then
            Dim bema As New Bematechm
            Set_RecibodePago = bema.BM_ReciboPago(DETPAGO)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or
            ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or
            ImpresoraGlobal = "Impresora Fiscal Vmax 280" Then
            ' The two 221/222 names, with and without " OLD", and the Vmax 280 all share 40
            ' columns.
            Dim VMAX As New VMAX
            Set_RecibodePago = VMAX.VMAX_ReciboPago(DETPAGO, 40)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 580" Then
            ' The Vmax 580 uses 48 columns and the Vmax 300 uses 80, through the same
            ' VMAX_ReciboPago method.
            Dim VMAX As New VMAX
            Set_RecibodePago = VMAX.VMAX_ReciboPago(DETPAGO, 48)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
            Dim VMAX As New VMAX
            Set_RecibodePago = VMAX.VMAX_ReciboPago(DETPAGO, 80)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then
            ' hasar1 and hasar_pa are distinct classes that both expose HASReciboPago and both
            ' receive 40 columns.
            Dim hasar As New hasar1
            Set_RecibodePago = hasar.HASReciboPago(DETPAGO, 40)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then
            ' hasar_pa is used only for payment receipts. "Hasar PA" has no card-receipt branch.
            Dim hasar_A As New hasar_pa
            Set_RecibodePago = hasar_A.HASReciboPago(DETPAGO, 40)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then
            ' Quorion, like Epson and Bematech, gets no width argument.
            Dim quorion As New quorion
            Set_RecibodePago = quorion.QUO_ReciboPago(DETPAGO)
        Else

        End If
    End Function
    ''' <summary>
    ''' Same dispatch as Set_RecibodePago, but for card-terminal receipts. An empty detallepago
    ''' returns False before any driver is created. In VB a Nothing string also compares equal to
    ''' "", so it is refused as well.
    ''' </summary>
    Public Function Set_RecibosPOS(ByVal ImpresoraGlobal As String, ByVal detallepago As String) As Boolean
        ' Because this guard returns False, a False result can mean empty text, an unmatched model
        ' name, or whatever the driver itself returned. The caller gets no way to tell these
        ' apart.
        If detallepago = "" Then
            ' This assigns the same value the function would return by default; it only makes the
            ' empty-text outcome explicit.
            Set_RecibosPOS = False
        Else
            ' Epson ARG, Epson CHI and Hasar PA have no branch here, so their card receipts return
            ' False, even though Set_RecibodePago has a branch for each.
            If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Then
                ' Each width in this function equals the one the same model gets in
                ' Set_RecibodePago. The only difference is that the POS method of each driver is
                ' called.
                Dim bixo As New Bixolon
                Set_RecibosPOS = bixo.BIO_ReciboPOS(detallepago, 42)
            ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or
                   ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or
                   ImpresoraGlobal = "Impresora Fiscal Custom Kube" Or
                   ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Or
                   ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Then
                Dim bixo As New Bixolon
                Set_RecibosPOS = bixo.BIO_ReciboPOS(detallepago, 56)

            ElseIf ImpresoraGlobal = "Impresora Fiscal HKA 112" Or
                ImpresoraGlobal = "Impresora Fiscal HKA 80" Then
                Dim bixo As New Bixolon
                Set_RecibosPOS = bixo.BIO_ReciboPOS(detallepago, 61)

            ElseIf ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Then
                Dim bixo As New Bixolon
                Set_RecibosPOS = bixo.BIO_ReciboPOS(detallepago, 78)

            ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS" Then
                Dim bixo As New Bixolon
                Set_RecibosPOS = bixo.BIO_ReciboPOS(detallepago, 35)

            ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Then
                Dim bixo As New Bixolon
                Set_RecibosPOS = bixo.BIO_ReciboPOS(detallepago, 48)

            ElseIf ImpresoraGlobal = "Impresora Fiscal OKI" Or
                    ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Or
                    ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125_OLD" Then
                ' Unlike Set_RecibodePago, this list includes the "_OLD" Tally name, which still
                ' prints at 80 columns.
                Dim oki As New Bixolon
                Set_RecibosPOS = oki.BIO_ReciboPOS(detallepago, 80)

            ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
                ' The spaced "SRP 350" name again goes to panama_fiscal, here through
                ' Pam_BIO_ReciboPos at 56 columns.
                Dim pana As New panama_fiscal
                Set_RecibosPOS = pana.Pam_BIO_ReciboPos(detallepago, 56)

            ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Then
                ' The PNP widths of 38 and 78 repeat those used for payment receipts.
                Dim pnpImp As New Pnp
                Set_RecibosPOS = pnpImp.EP_ReciboPos(detallepago, 38)

            ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then
                Dim pnpImp As New Pnp
                Set_RecibosPOS = pnpImp.EP_ReciboPos(detallepago, 78)
            ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
                ' Epson_Ve is the only Epson class reachable for card receipts. The ARG and CHI
                ' names fall to the empty Else.
                Dim epson As New Epson_Ve
                Set_RecibosPOS = epson.EPA_ReciboPos(detallepago)
            ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Then
                ' The BMC widths match the payment path: 35 for the Camel and 56 for the TH34-EJ.
                Dim bmcImp As New BMC
                Set_RecibosPOS = bmcImp.BMC_ReciboPos(detallepago, 35)
            ElseIf ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
                Dim bmcImp As New BMC
                Set_RecibosPOS = bmcImp.BMC_ReciboPos(detallepago, 56)
            ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Then
                ' Both Bematech branches call BM_ReciboPos identically, so the split does not
                ' change the result.
                Dim bema As New Bematechm
                Set_RecibosPOS = bema.BM_ReciboPos(detallepago)
            ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then
                Dim bema As New Bematechm
                Set_RecibosPOS = bema.BM_ReciboPos(detallepago)
            ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or
                   ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or
                   ImpresoraGlobal = "Impresora Fiscal Vmax 280" Then
                ' The Vmax grouping and widths of 40, 48 and 80 mirror Set_RecibodePago exactly.
                Dim VMAX As New VMAX
                Set_RecibosPOS = VMAX.VMAX_ReciboPos(detallepago, 40)
            ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 580" Then
                Dim VMAX As New VMAX
                Set_RecibosPOS = VMAX.VMAX_ReciboPos(detallepago, 48)
            ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
                Dim VMAX As New VMAX
                Set_RecibosPOS = VMAX.VMAX_ReciboPos(detallepago, 80)
            ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then
                ' Only hasar1 is used here. "Hasar PA" matches no branch in this function and
                ' returns False.
                Dim hasar As New hasar1
                Set_RecibosPOS = hasar.HASReciboPos(detallepago, 40)
            ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then
                ' The Quorion POS call is the last branch. Any other name reaches the empty Else
                ' and the function keeps its default False.
                Dim quorion As New quorion
                Set_RecibosPOS = quorion.QUO_ReciboPos(detallepago)
            Else

            End If
        End If
    End Function
    
End Class
