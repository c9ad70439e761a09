' Reprints a credit note on whichever fiscal printer model is named in ImpresoraGlobal, and
' returns that printer driver's Boolean result. The function first rewrites the client name with a
' demo prefix when modMaster.ltrue is false. It then walks an If/ElseIf chain of model names. Each
' matching branch creates a fresh driver object for that family and passes the caller's arguments
' straight through, adding a per-model integer and a constant 1. The only exceptions are the Epson
' branches and the Quorion branch. No state is kept between calls, and a name that matches no
' branch makes the function return False.
Imports TfhkaNet.IF
Imports PrtFiscal_DevPrSeInst
Imports AxTM_FISCALLib
Imports VMAXOCX
Imports System.Management
Imports System.IO.Ports

Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class fiscales
    ''' <summary>
    ''' The caller's arguments are handed through unchanged, except clinti, which may gain the demo
    ''' prefix. The return value is never assigned when no model string matches, so it then keeps
    ''' the Boolean default of False. The model strings are compared as whole values, so a name
    ''' differing by one character, such as a space in place of a hyphen, selects another branch or
    ''' none at all.
    ''' </summary>
    Public Function Set_ReimprimeNCD(ByVal nrft As Integer, ByVal ImpresoraGlobal As String, _
                           ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, _
                           ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, _
                           ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, _
                           ByVal Tot_imp4 As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, _
                           ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, _
                           ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, _
                           ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago As Double, _
                           ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal b1a As Double, _
                           ByVal b2a As Double, ByVal b3a As Double, ByVal bea As Double, _
                           ByVal i1a As Double, ByVal i2a As Double, ByVal i3a As Double, ByVal nota1 As String, ByVal nota2 As String, ByVal Serialprt1 As String) As Boolean


        ' clienteOrig keeps the name as received, so the prefix below is built from the caller's
        ' value rather than from an already rewritten one.
        Dim clienteOrig As String
        Dim li_tip As String
        Dim demoo As String = ""
        clienteOrig = clinti

        ' The demo marker is added only when modMaster.ltrue is false, and otherwise demoo stays
        ' empty. For example, a clinti of "CLIENTE X" becomes "DEMO ----- >CLIENTE X" in demo mode
        ' and stays "CLIENTE X" otherwise.
        If Not modMaster.ltrue Then demoo = "DEMO ----- >"
        ' clinti is overwritten here, so every driver call below receives the possibly prefixed
        ' name, never the raw one.
        clinti = demoo & clienteOrig

        ' li_tip is read only by the Quorion branch at the end, which takes the document type as
        ' its final argument. Every other driver ignores it.
        li_tip = "NOTA DE CREDITO"
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Then

            Dim ncred As New Bixolon
            ' SRP-270 and SRP-280 make identical Bixolon calls, each with 44 as the model integer,
            ' so a change to one should be mirrored in the other.
            Set_ReimprimeNCD = ncred.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 44, 1, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Then

            Dim ncred As New Bixolon
            Set_ReimprimeNCD = ncred.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 44, 1, nota1, nota2, Serialprt1)


        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Then

            Dim ncred As New Bixolon
            ' SRP-350 uses the same Bixolon method as the branches above, but with 56 as its model
            ' integer. 56 is also used by SRP-812, Custom Kube and STAR HSP7000.
            Set_ReimprimeNCD = ncred.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 56, 1, nota1, nota2, Serialprt1)


        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Then


            Dim ncred As New Bixolon
            Set_ReimprimeNCD = ncred.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 56, 1, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Custom Kube" Then


            Dim ncred As New Bixolon
            ' Custom Kube reuses the Bixolon driver instead of a class of its own.
            Set_ReimprimeNCD = ncred.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 56, 1, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal HKA 112" Or ImpresoraGlobal = "Impresora Fiscal HKA 80" Then


            Dim ncred As New Bixolon
            ' One branch serves both HKA model names through the Or, with 61 as their shared
            ' integer.
            Set_ReimprimeNCD = ncred.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 61, 1, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Then


            Dim ncred As New Bixolon
            ' Pantum 3100DL and Dascom Tally 1125 both pass 78. Only the integer separates the
            ' many Bixolon branches.
            Set_ReimprimeNCD = ncred.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 78, 1, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then


            Dim ncred As New Bixolon
            Set_ReimprimeNCD = ncred.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 56, 1, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS" Then


            Dim ncred As New Bixolon
            ' ACLAS passes 32 and ACLAS PP9 passes 48, through the same Bixolon method.
            Set_ReimprimeNCD = ncred.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 32, 1, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Then


            Dim ncred As New Bixolon
            Set_ReimprimeNCD = ncred.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 48, 1, nota1, nota2, Serialprt1)


        ElseIf ImpresoraGlobal = "Impresora Fiscal OKI" Then


            Dim ncred As New Bixolon
            ' OKI passes 80, the largest value given to the Bixolon driver in this chain.
            Set_ReimprimeNCD = ncred.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 80, 1, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Then
            Dim ncred As New Bixolon
            Set_ReimprimeNCD = ncred.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 78, 1, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Then


            Dim ncred As New Bixolon
            ' Dascom DT230 passes 64 through the Bixolon driver.
            Set_ReimprimeNCD = ncred.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 64, 1, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then


            Dim pa_gtos As New panama_fiscal
            ' This name, written with a space instead of a hyphen, goes to
            ' panama_fiscal.Pam_BIO_CopiaFull. The hyphenated "SRP-350" string goes to the Bixolon
            ' branch above, so the two names select different drivers.
            Set_ReimprimeNCD = pa_gtos.Pam_BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 56, 1, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Then

            Dim pnp_gtos As New Pnp
            ' The two PNP models use the same Pnp.PNPCopiaFull call and differ only in the
            ' integer: 40 here and 80 for PF 300.
            Set_ReimprimeNCD = pnp_gtos.PNPCopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 40, 1, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then

            Dim pnp_gtos As New Pnp

            Set_ReimprimeNCD = pnp_gtos.PNPCopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 80, 1, nota1, nota2, Serialprt1)


        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
            Dim Epson As New Epson_Ve
            ' The Epson drivers get none of the document data. The credit note number is converted
            ' with CStr and passed as both the first and the second argument, so the requested
            ' range starts and ends on that one number; for example, 1234 becomes "1234", "1234".
            ' The trailing 1 is passed as given.
            Set_ReimprimeNCD = Epson.EPA_Auditoria(CStr(nrft), CStr(nrft), 1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then
            Dim Epson As New Epson_Arg
            ' The Argentine variant uses the same EPA_Auditoria call shape with its own class,
            ' Epson_Arg.
            Set_ReimprimeNCD = Epson.EPA_Auditoria(CStr(nrft), CStr(nrft), 1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then
            Dim Epson As New Epson_Chi
            ' The Chilean variant follows the same pattern with Epson_Chi.
            Set_ReimprimeNCD = Epson.EPA_Auditoria(CStr(nrft), CStr(nrft), 1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Then
            Dim bmc_gtos As New BMC
            ' The two BMC models share BMC_CopiaFull and differ only in the integer: 32 for Camel
            ' and 56 for TH34-EJ.
            Set_ReimprimeNCD = bmc_gtos.BMC_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 32, 1, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            Dim bmc_gtos As New BMC
            Set_ReimprimeNCD = bmc_gtos.BMC_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 56, 1, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Then
            Dim bemaNC As New Bematechm
            ' The Bematechm driver receives 56 for MP-20 and, in the next branch, for both MP-2100
            ' and MP-4000, so all three names produce the same call.
            Set_ReimprimeNCD = bemaNC.BM_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 56, 1, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then
            Dim bemaNC As New Bematechm
            Set_ReimprimeNCD = bemaNC.BM_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 56, 1, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or ImpresoraGlobal = "Impresora Fiscal Vmax 280" Then
            Dim vma As New VMAX
            ' Three Vmax names share this branch with 40. The 580 and 300 branches below use the
            ' same method with 48 and 80.
            Set_ReimprimeNCD = vma.VMAX_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 40, 1, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 580" Then
            Dim vma As New VMAX
            Set_ReimprimeNCD = vma.VMAX_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 48, 1, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
            Dim vma As New VMAX
            Set_ReimprimeNCD = vma.VMAX_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 80, 1, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then
            Dim hasar As New hasar1
            ' hasar1 and hasar_pa expose a method with the same name, HASCopiaFull, and both
            ' branches pass 56. The class chosen follows only from the model string.
            Set_ReimprimeNCD = hasar.HASCopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 56, 1, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then

            Dim hasar As New hasar_pa
            Set_ReimprimeNCD = hasar.HASCopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 56, 1, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then


            Dim quorionImp As New quorion
            ' Quorion uses a different signature. PedNum is converted to a string, there is no
            ' integer-and-1 pair, and li_tip is passed last. No Else follows this branch, so an
            ' unlisted model name reaches End Function without any printing and returns False.
            Set_ReimprimeNCD = quorionImp.QUO_NCcOPIA(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, CStr(PedNum), b1a, b2a, b3a, bea, i1a, i2a, i3a, nota1, nota2, Serialprt1, li_tip)

        End If
    End Function
End Class
