' Reprints an existing invoice on a fiscal printer by picking a printer-specific class from the
' configured printer label and handing it the invoice data. Set_ReimprimefCT first puts a prefix
' on the client text when ltrue is False. It then walks an If/ElseIf chain of exact printer
' labels, creates the matching class, and calls its copy method with the same long argument list.
' Most branches add a per-model integer and a fixed tail of arguments. The Boolean from that call
' is the function's result, and an unmatched label yields False.
Option Strict Off
Option Explicit On
Imports TFHKANet
Imports System.Drawing.Printing
Imports System.Management
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Security.Cryptography
Imports MySql.Data.MySqlClient

Partial Public Class fiscales
    ''' <summary>
    ''' Nearly every parameter is forwarded unchanged, in the same order, to the chosen printer
    ''' class, so adding or reordering one means editing every branch. Only clinti is changed here
    ''' before forwarding. nrft is the one value every branch uses, including the branch that
    ''' ignores the rest.
    ''' </summary>
    Function Set_ReimprimefCT(ByVal nrft As Integer,
                              ByVal ImpresoraGlobal As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double,
                              ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double,
                              ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, ByVal Cond_pago As Boolean, ByVal clinti As String,
                              ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String,
                              ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago As Double,
                              ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal b1a As Double, ByVal b2a As Double, ByVal b3a As Double, ByVal bea As Double,
                              ByVal i1a As Double, ByVal i2a As Double, ByVal i3a As Double) As Boolean

        ' Holds the result of whichever branch runs. If no label matches, it stays at its Boolean
        ' default of False, and that value is returned.
        Dim GrabaImpresoraBien As Boolean
        ' Stays empty unless the check below sets it, so by default clinti reaches the printer
        ' exactly as the caller gave it.
        Dim demo_text = ""

        ' Keeps the caller's client text so the prefix can be put in front of it. clinti is ByVal,
        ' so reassigning it never changes the caller's variable.
        Dim auxClinti = clinti

        ' ltrue is read but not set in this method, so its value must be settled before this call.
        ' For example, if ltrue is False and clinti is "ACME", the printer receives "DEMO -----
        ' >ACME".
        If ltrue = False Then demo_text = "DEMO ----- >"
        ' Runs before the chain, so every branch, including the Quorion one, gets the same
        ' prefixed client text. The branch that calls EPA_Auditoria does not pass clinti at all.
        clinti = demo_text & auxClinti

        ' Labels are compared with "=" against literal strings, so spelling, spacing and hyphens
        ' must match a branch exactly. The first match wins, and later labels are never tested
        ' once a branch runs.
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Then
            Dim ClsObjetoimp As New Bixolon
            ' The integer after i3a is chosen per label and is the only argument that differs
            ' among the Bixolon branches. Here it is 44. The next integer is 0, and the tail is
            ' three empty strings.
            GrabaImpresoraBien = ClsObjetoimp.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 44, 0, "", "", "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Then
            Dim ClsObjetoimp As New Bixolon
            ' Same call as the branch above, with the same 44.
            GrabaImpresoraBien = ClsObjetoimp.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 44, 0, "", "", "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Then  'AGREGADO 08-02-2017  
            Dim ClsObjetoimp As New Bixolon
            ' Same Bixolon call as above, but the per-model integer is 56 instead of 44.
            GrabaImpresoraBien = ClsObjetoimp.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 56, 0, "", "", "")


        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Then  'AGREGADO 08-02-2017  
            Dim ClsObjetoimp As New Bixolon
            ' Same Bixolon call with 56, identical to the branch just above.
            GrabaImpresoraBien = ClsObjetoimp.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 56, 0, "", "", "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal Custom Kube" Then  'AGREGADO 09-12-2017 
            Dim ClsObjetoimp As New Bixolon
            ' This label uses the Bixolon class as well, with 56, so it prints through the same
            ' code path as the two branches before it.
            GrabaImpresoraBien = ClsObjetoimp.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 56, 0, "", "", "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal HKA 112" Or ImpresoraGlobal = "Impresora Fiscal HKA 80" Then
            ' One branch serves two labels joined by Or, and both get the same integer, 61.
            Dim ClsObjetoimp As New Bixolon
            GrabaImpresoraBien = ClsObjetoimp.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 61, 0, "", "", "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Then
            Dim ClsObjetoimp As New Bixolon
            ' Uses the Bixolon class with 78. The Dascom Tally branch below uses the same value.
            GrabaImpresoraBien = ClsObjetoimp.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 78, 0, "", "", "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then

            Dim ClsObjetoimp As New Bixolon
            ' Same Bixolon call with 56, matching the earlier 56 branches.
            GrabaImpresoraBien = ClsObjetoimp.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 56, 0, "", "", "")


        ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS" Then
            Dim ClsObjetoimp As New Bixolon
            ' Bixolon call with 32. BMC Camel below also uses 32, but through a different class.
            GrabaImpresoraBien = ClsObjetoimp.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 32, 0, "", "", "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Then
            Dim ClsObjetoimp As New Bixolon
            ' Bixolon call with 48. Vmax 580 below also uses 48.
            GrabaImpresoraBien = ClsObjetoimp.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 48, 0, "", "", "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal OKI" Then 'Agregado 11-08-2021
            Dim ClsObjetoimp As New Bixolon
            ' Bixolon call with 80, the largest value in the chain. Vmax 300 below also uses 80.
            GrabaImpresoraBien = ClsObjetoimp.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 80, 0, "", "", "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Then
            Dim ClsObjetoimp As New Bixolon
            ' Bixolon call with 78, the same as the Pantum branch above.
            GrabaImpresoraBien = ClsObjetoimp.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 78, 0, "", "", "")
        ElseIf ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Then
            Dim ClsObjetoimp As New Bixolon
            ' Bixolon call with 64, a value no other branch uses.
            GrabaImpresoraBien = ClsObjetoimp.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 64, 0, "", "", "")
        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
            ' This label differs from the hyphenated SRP-350 label above only by a space in place
            ' of the hyphen, yet it goes to panama_fiscal instead of Bixolon. A label with the
            ' wrong separator therefore reaches a different class.
            Dim ClsObjetoimp As New panama_fiscal
            ' Pam_BIO_CopiaFull takes the same argument list as BIO_CopiaFull, with 56 as the
            ' per-model integer.
            GrabaImpresoraBien = ClsObjetoimp.Pam_BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 56, 0, "", "", "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Then
            ' Pnp serves two labels through separate branches that differ only in the integer.
            Dim ClsObjetoimp As New Pnp
            ' PNPCopiaFull gets 38 for this label.
            GrabaImpresoraBien = ClsObjetoimp.PNPCopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 38, 0, "", "", "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then
            Dim ClsObjetoimp As New Pnp
            ' The same PNPCopiaFull call gets 78 for this label.
            GrabaImpresoraBien = ClsObjetoimp.PNPCopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 78, 0, "", "", "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
            ' This is the one branch that does not forward the invoice data.
            Dim ClsObjetoimp As New Epson_Ve
            ' EPA_Auditoria receives nrft twice and a 0, so the reprint here depends only on the
            ' invoice number. Payment, totals, customer text and the demo prefix are not passed.
            GrabaImpresoraBien = ClsObjetoimp.EPA_Auditoria(nrft, nrft, 0)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then
            ' Epson_Arg and Epson_Chi each expose an EPA_CopiaFull with the full argument list.
            ' The label alone decides which class is created.
            Dim ClsObjetoimp As New Epson_Arg
            ' Per-model integer 56, with the usual 0 and three empty strings.
            GrabaImpresoraBien = ClsObjetoimp.EPA_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 56, 0, "", "", "")


        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then
            Dim ClsObjetoimp As New Epson_Chi
            ' Identical arguments to the branch above, including 56. Only the receiving class
            ' differs.
            GrabaImpresoraBien = ClsObjetoimp.EPA_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 56, 0, "", "", "")


        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Then
            ' Both BMC labels use BMC_CopiaFull and differ only in the integer.
            Dim ClsObjetoimp As New BMC
            ' BMC_CopiaFull gets 32 for this label.
            GrabaImpresoraBien = ClsObjetoimp.BMC_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 32, 0, "", "", "")


        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            Dim ClsObjetoimp As New BMC
            ' BMC_CopiaFull gets 56 for this label.
            GrabaImpresoraBien = ClsObjetoimp.BMC_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 56, 0, "", "", "")


        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Then
            ' Bematechm handles this label and the two labels in the next branch, all with 40.
            Dim ClsObjetoimp As New Bematechm
            GrabaImpresoraBien = ClsObjetoimp.BM_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 40, 0, "", "", "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then 'Agregado 18-08-2020
            Dim ClsObjetoimp As New Bematechm
            ' Two labels joined by Or share this call. Its arguments are identical to the branch
            ' above, so all three labels behave the same here.
            GrabaImpresoraBien = ClsObjetoimp.BM_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 40, 0, "", "", "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or ImpresoraGlobal = "Impresora Fiscal Vmax 280" Then
            ' Three labels joined by Or share one VMAX call. An exact match on any one of them is
            ' enough.
            Dim ClsObjetoimp As New VMAX
            ' From here the integer after the per-model value is 1 instead of the 0 used by every
            ' earlier branch. Here the per-model value is 40.
            GrabaImpresoraBien = ClsObjetoimp.VMAX_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 40, 1, "", "", "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 580" Then ' AGREGADO 23/01/2019
            Dim ClsObjetoimp As New VMAX
            ' Same VMAX call with 48 and the trailing 1.
            GrabaImpresoraBien = ClsObjetoimp.VMAX_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 48, 1, "", "", "")
        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
            Dim ClsObjetoimp As New VMAX
            ' Same VMAX call with 80 and the trailing 1.
            GrabaImpresoraBien = ClsObjetoimp.VMAX_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 80, 1, "", "", "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then
            ' This label creates hasar_pa, while the next label, which has the PA suffix, creates
            ' hasar1. Both classes expose HASCopiaFull.
            Dim ClsObjetoimp As New hasar_pa
            ' Per-model 40 and trailing 1, the same pair as the first VMAX branch.
            GrabaImpresoraBien = ClsObjetoimp.HASCopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 40, 1, "", "", "")


        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then
            Dim ClsObjetoimp As New hasar1
            ' Arguments are identical to the branch above. Only the class instance differs.
            GrabaImpresoraBien = ClsObjetoimp.HASCopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a, 40, 1, "", "", "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then
            ' quorion takes a shorter call than the other branches, with no per-model integer and
            ' no trailing arguments.
            Dim ClsObjetoimp As New quorion
            ' QUO_cOPIA takes the order number as text, so PedNum is converted with CStr. For
            ' example, 1234 is passed as "1234". The argument list ends at i3a.
            GrabaImpresoraBien = ClsObjetoimp.QUO_cOPIA(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                            Tot_Desc, prRec, Tot_Recargo, TporOtrIva, Tot_imp4, Cond_pago, clinti, cii, diri,
                                                            tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago, mensajeNuevo, CStr(PedNum), b1a, b2a, b3a, bea,
                                                            i1a, i2a, i3a)

        End If

        ' Returns the called method's Boolean as the reprint outcome. Any label outside the chain
        ' returns False without touching a printer.
        Return GrabaImpresoraBien
    End Function

End Class
