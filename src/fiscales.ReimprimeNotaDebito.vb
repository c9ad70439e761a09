' Sends a debit-note copy to whichever fiscal printer model the caller names. Set_ReimprimeNDB
' receives all the document's values: totals, discount and surcharge figures, tax bases and
' amounts, customer fields, dates, notes and a serial. It may mark the customer name as demo, then
' picks a driver class by comparing the printer name with fixed model strings. Each branch creates
' a new driver object and returns that driver's Boolean result unchanged, so the driver alone
' decides success or failure. No state is kept here between calls.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports TfhkaNet.IF

Partial Public Class fiscales


    ''' <summary>
    ''' Most branches pass these parameters to the driver by position, in this same order, so adding
    ''' or reordering one means editing every call below. ImpresoraGlobal must equal one of the
    ''' literal model strings. Any other value reaches the empty Else and the function ends without
    ''' a Return, which in Visual Basic gives the Boolean default False, with no driver called.
    ''' </summary>
    Public Function Set_ReimprimeNDB(ByVal nrft As Integer, ByVal ImpresoraGlobal As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, _
                                     ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, _
                                     ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, _
                                     ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, _
                                     ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, _
                                     ByVal PedNum As Integer, ByVal b1a As Double, ByVal b2a As Double, ByVal b3a As Double, ByVal bea As Double, _
                                     ByVal i1a As Double, ByVal i2a As Double, ByVal i3a As Double, ByVal nota1 As String, ByVal nota2 As String, ByVal Serialprt1 As String) As Boolean
        ' clins starts empty, so when the demo branch is skipped, concatenating it leaves the
        ' customer name exactly as received.
        Dim clins As String = ""
        Dim clinti2 As String = clinti
        ' ltrue is not declared in this method. When it is False, the customer name gets a demo
        ' prefix. Example: clinti "ACME" becomes "DEMO ----- >ACME"; when ltrue is True it stays
        ' "ACME".
        If Not ltrue Then
            clins = "DEMO ----- >"
        End If
        ' clinti is ByVal, so this reassignment changes only the local copy and leaves the
        ' caller's string alone. Every branch below reads this possibly prefixed value, never the
        ' original.
        clinti = clins & clinti2

        ' This label reaches only the Quorion branch, as its last argument; no other driver call
        ' receives it.
        Dim rev_co2 As String = "NOTA DE DEBITO"

        '*************************************************************************************************

        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Then
            ' The Bixolon class serves many model names, not just Bixolon ones. Its branches
            ' differ only in the integer passed just before the constant 2. That integer is 44
            ' here and for SRP-280, 56 for SRP-350, SRP-812, Custom Kube and STAR, 61 for HKA, 78
            ' for Pantum and Tally 1125, 32 for ACLAS, 48 for ACLAS PP9, 80 for OKI and 64 for
            ' DT230.
            Dim ImpFiscal1 As New Bixolon 'LISTO
            Return ImpFiscal1.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
44, 2, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Then
            Dim ImpFiscal1 As New Bixolon 'LISTO
            Return ImpFiscal1.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
44, 2, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Then
            ' Same call as the SRP-270 and SRP-280 branches except that the per-model integer
            ' becomes 56 instead of 44.
            Dim ImpFiscal1 As New Bixolon 'LISTO
            Return ImpFiscal1.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
56, 2, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Then
            Dim ImpFiscal1 As New Bixolon 'LISTO
            Return ImpFiscal1.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
56, 2, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Custom Kube" Then
            Dim ImpFiscal1 As New Bixolon 'LISTO
            Return ImpFiscal1.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
56, 2, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal HKA 112" Or ImpresoraGlobal = "Impresora Fiscal HKA 80" Then
            ' Or joins two model names into one branch. Both comparisons are evaluated because Or
            ' does not short-circuit, which has no effect on plain string comparisons.
            Dim ImpFiscal1 As New Bixolon 'LISTO
            Return ImpFiscal1.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
61, 2, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Then
            ' Pantum sends 78, the same integer as Dascom Tally 1125 further down, through the
            ' same Bixolon method.
            Dim ImpFiscal1 As New Bixolon 'LISTO
            Return ImpFiscal1.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
78, 2, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then
            Dim ImpFiscal1 As New Bixolon 'LISTO
            Return ImpFiscal1.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
56, 2, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS" Then
            ' The two ACLAS names are separate branches because they need different integers: 32
            ' for plain ACLAS, 48 for PP9.
            Dim ImpFiscal1 As New Bixolon 'LISTO
            Return ImpFiscal1.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
32, 2, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Then
            Dim ImpFiscal1 As New Bixolon 'LISTO
            Return ImpFiscal1.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
48, 2, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal OKI" Then
            Dim ImpFiscal1 As New Bixolon 'LISTO
            Return ImpFiscal1.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
80, 2, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Then
            Dim ImpFiscal1 As New Bixolon 'LISTO
            Return ImpFiscal1.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
78, 2, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Then
            Dim ImpFiscal1 As New Bixolon 'LISTO
            Return ImpFiscal1.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
64, 2, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
            ' This name is written with a space, "SRP 350", unlike the hyphenated "SRP-350" branch
            ' above. The spaced spelling goes to panama_fiscal.Pam_BIO_CopiaFull rather than
            ' Bixolon, with the same 56.
            Dim ImpFiscal2 As New panama_fiscal 'LISTO
            Return ImpFiscal2.Pam_BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
56, 2, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Then
            ' PF 220 and PF 300 share Pnp.PNPCopiaFull but pass different integers, 38 and 78, so
            ' they cannot be merged with Or.
            Dim ImpFiscal1 As New Pnp
            Return ImpFiscal1.PNPCopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
38, 2, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then
            Dim ImpFiscal1 As New Pnp
            Return ImpFiscal1.PNPCopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
78, 2, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
            ' The Epson branches ignore all of the document data. They call EPA_Auditoria with
            ' nrft as both of its first two arguments, plus 2, so only the document number reaches
            ' the driver.
            Dim ImpFiscal1 As New Epson_Ve
            Return ImpFiscal1.EPA_Auditoria(nrft, nrft, 2)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then
            ' The Argentine and Chilean Epson classes get the same three-argument call as the
            ' Venezuelan one. Any change to one should be checked against all three.
            Dim ImpFiscal1 As New Epson_Arg
            Return ImpFiscal1.EPA_Auditoria(nrft, nrft, 2)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then
            Dim ImpFiscal1 As New Epson_Chi
            Return ImpFiscal1.EPA_Auditoria(nrft, nrft, 2)

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Then
            ' Both BMC models use BMC_CopiaFull: Camel passes 32 and TH34-EJ passes 56.
            Dim ImpFiscal2 As New BMC
            Return ImpFiscal2.BMC_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
32, 2, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            Dim ImpFiscal2 As New BMC
            Return ImpFiscal2.BMC_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
56, 2, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Then
            ' This branch and the MP-2100/MP-4000 branch make the identical call with 40. The
            ' split is only in the name match, so both produce the same output path.
            Dim ImpFiscal2 As New Bematechm
            Return ImpFiscal2.BM_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
40, 2, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then
            Dim ImpFiscal2 As New Bematechm
            Return ImpFiscal2.BM_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
40, 2, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or ImpresoraGlobal = "Impresora Fiscal Vmax 280" Then
            ' Three Vmax names share 40 in one Or branch. Vmax 580 (48) and Vmax 300 (80) keep
            ' their own branches because their integers differ.
            Dim ImpFiscal1 As New VMAX
            Return ImpFiscal1.VMAX_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
40, 2, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 580" Then
            Dim ImpFiscal1 As New VMAX
            Return ImpFiscal1.VMAX_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
48, 2, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
            Dim ImpFiscal1 As New VMAX
            Return ImpFiscal1.VMAX_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
80, 2, nota1, nota2, Serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then
            ' The variable is declared as Impfiscal1 but used as ImpFiscal1. Visual Basic
            ' identifiers ignore case, so both names refer to the same local.
            Dim Impfiscal1 As New hasar1
            Return ImpFiscal1.HASCopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
56, 2, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then
            ' hasar_pa is a separate class from hasar1 but exposes a method with the same name,
            ' HASCopiaFull, and gets the same argument list with 56.
            Dim Impfiscal1 As New hasar_pa
            Return ImpFiscal1.HASCopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, _
56, 2, nota1, nota2, Serialprt1)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then
            ' Quorion is the one driver called with a different shape. QUO_NCcOPIA gets no
            ' per-model integer and no constant 2. After i3a it receives nota1, nota2 and
            ' Serialprt1, then rev_co2 as the document label.
            Dim Impfiscal1 As New quorion
            ' This is the last matched name. Anything after it falls into the empty Else and the
            ' function returns False.
            Return ImpFiscal1.QUO_NCcOPIA(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, _
vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, nota1, nota2, Serialprt1, rev_co2)
        Else
        End If

    End Function

End Class
