' Picks the credit-note printing routine that matches the configured fiscal printer, as one member
' of the fiscales partial class. The single function first decides whether the client name gets a
' demo marker, then walks a chain of nested If/Else tests that compare the printer name string
' against fixed literals. The first literal that matches creates a new driver object of the
' matching class and forwards the document data to that class's credit-note method. The Boolean
' that method returns becomes this function's result. No state survives between calls, because
' every driver object is local to its branch. A printer name that matches no literal makes the
' function return False, the default value of a Boolean function.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb

Partial Public Class fiscales


#Region "NOTA DE CREDITO"

    ''' <summary>
    ''' Every parameter is passed ByVal, either explicitly or by default, so reassigning clinti
    ''' below changes only the local copy and never the caller's variable. Apart from clinti and
    ''' PedNum, the arguments reach each driver unchanged and in one fixed order. Changing this
    ''' signature or that order therefore means editing the call in every branch.
    ''' </summary>
    Function Set_NotaCreditoPF(ByVal ImpresoraGlobal As String, det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, TporOtrIva As Double, Tot_imp4 As Double, Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, OtroLoco As String, Mipago1 As Double, mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean '----- SET PA FACTURA

        'CONTROL **** si el valor de facturacion ficticia esta habilitado entonces pone este valor de cliente
        Dim demof, clienti As String


        ' demof stays empty unless demo mode applies, so in the normal case the concatenation
        ' below leaves the client name exactly as the caller gave it.
        demof = ""
        ' Keeps the caller's client name so that clinti can be rebuilt from it with the optional
        ' prefix in front.
        clienti = clinti

        ' The marker is set only when modMaster.ltrue is False. Any other value leaves demof empty
        ' and the name untouched.
        If modMaster.ltrue = False Then
            demof = "DEMO ----- >"
        End If
        ' Example: with ltrue False and a client name of "CLIENTE X", clinti becomes "DEMO -----
        ' >CLIENTE X". With ltrue True it stays "CLIENTE X". Every driver called below receives
        ' this rewritten value as the customer name.
        clinti = demof & clienti

        ' Dispatch is a plain string equality against the configured printer name, so a name that
        ' differs by one space, hyphen or letter falls through every branch. Branches are tested
        ' from top to bottom and only the first match runs.
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Then
            '----- SET PA FACTURA
            Dim fA As New Bixolon
            ' Assigning to the function name sets the return value. The driver's Boolean, success
            ' or failure, goes straight back to the caller with no retry or extra check here.
            Set_NotaCreditoPF = fA.BIO270_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
        Else
            ' Same shape as the branch above: same class, same argument list, but a model-specific
            ' method.
            If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Then
                '----- SET PA FACTURA
                Dim fA As New Bixolon
                Set_NotaCreditoPF = fA.BIO_280_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
            Else
                ' This literal has a hyphen between SRP and 350. The space-separated spelling
                ' tested much further down routes to a different class and method, so the two
                ' names must not be swapped.
                If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Then
                    '----- SET PA FACTURA
                    Dim fA As New Bixolon
                    Set_NotaCreditoPF = fA.BIO_350_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                Else
                    ' The 280, 350 and 812 models each have their own method on the shared driver
                    ' class, with identical parameters.
                    If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Then
                        '----- SET PA FACTURA
                        Dim fA As New Bixolon
                        Set_NotaCreditoPF = fA.BIO_812_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                    Else
                        ' Although the name is a different make, this branch still creates the
                        ' same driver class as the branches above and calls its Cust_LegNotaCr
                        ' method. The class chosen does not follow the make written in the name.
                        If ImpresoraGlobal = "Impresora Fiscal Custom Kube" Then
                            '----- SET PA FACTURA
                            Dim fA As New Bixolon
                            Set_NotaCreditoPF = fA.Cust_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                        Else
                            ' BIO_112LegNotaCr has no underscore before LegNotaCr, unlike the
                            ' 280/350/812 methods, so its exact spelling must be kept.
                            If ImpresoraGlobal = "Impresora Fiscal HKA 112" Then
                                '----- SET PA FACTURA
                                Dim fA As New Bixolon
                                Set_NotaCreditoPF = fA.BIO_112LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                            Else
                                ' BIO_80LegNotaCr follows the same spelling as the 112 method,
                                ' without the underscore.
                                If ImpresoraGlobal = "Impresora Fiscal HKA 80" Then
                                    '----- SET PA FACTURA
                                    Dim fA As New Bixolon
                                    Set_NotaCreditoPF = fA.BIO_80LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                                Else
                                    ' This model also goes through the shared driver class,
                                    ' calling Pantum_LegNotaCr with the usual arguments.
                                    If ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Then
                                        '----- SET PA FACTURA
                                        Dim fA As New Bixolon
                                        Set_NotaCreditoPF = fA.Pantum_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                                    Else
                                        ' Again the shared driver class is used, here through
                                        ' Star7000_LegNotaCr.
                                        If ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then
                                            '----- SET PA FACTURA
                                            Dim fA As New Bixolon
                                            Set_NotaCreditoPF = fA.Star7000_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                                        Else
                                            ' The plain name here cannot match the PP9 name tested
                                            ' next, because equality is exact. The order of these
                                            ' two tests therefore does not affect which method
                                            ' runs.
                                            If ImpresoraGlobal = "Impresora Fiscal ACLAS" Then
                                                '----- SET PA FACTURA
                                                Dim fA As New Bixolon
                                                Set_NotaCreditoPF = fA.ACL_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                                            Else

                                                ' The variable is named OF1 here instead of fA. Each
                                                ' Dim is scoped to its own If block, so reusing a
                                                ' name in another branch causes no clash.
                                                If ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Then
                                                    '----- SET PA FACTURA
                                                    Dim OF1 As New Bixolon
                                                    ' ACLPP9_LegNotaCr receives PedNum as an Integer,
                                                    ' like the other methods on the shared driver class.
                                                    Set_NotaCreditoPF = OF1.ACLPP9_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                                                Else

                                                    ' Another model handled by the shared driver class,
                                                    ' through Oki_LegNotaCr.
                                                    If ImpresoraGlobal = "Impresora Fiscal OKI" Then
                                                        '----- SET PA FACTURA
                                                        Dim OF1 As New Bixolon
                                                        Set_NotaCreditoPF = OF1.Oki_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                                                    Else
                                                        ' Tas_LegNotaCr on the shared driver class serves
                                                        ' only this exact model name.
                                                        If ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Then
                                                            '----- SET PA FACTURA
                                                            Dim OF1 As New Bixolon
                                                            Set_NotaCreditoPF = OF1.Tas_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                                                        Else
                                                            ' DT230_LegNotaCr is the last method on the shared
                                                            ' driver class in this chain. Later branches switch
                                                            ' to other classes.
                                                            If ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Then
                                                                '----- SET PA FACTURA
                                                                Dim OF1 As New Bixolon
                                                                Set_NotaCreditoPF = OF1.DT230_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                                                            Else
                                                                ' This literal has a space before 350, not the
                                                                ' hyphen of the earlier test, and it creates a
                                                                ' panama_fiscal object instead of the shared driver
                                                                ' class.
                                                                If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
                                                                    '----- SET PA FACTURA
                                                                    Dim OF1 As New panama_fiscal
                                                                    ' Pam_BIO_LegNotaCr takes the order number as a
                                                                    ' string, so PedNum is converted with CStr. For
                                                                    ' example, 1045 is sent as "1045".
                                                                    Set_NotaCreditoPF = OF1.Pam_BIO_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, CStr(PedNum), nota1, nota2, serialprt1)
                                                                Else
                                                                    ' From here on each family has its own class. This
                                                                    ' branch creates a Pnp object and calls
                                                                    ' PNPLegalNotaCr.
                                                                    If ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Then
                                                                        '----- SET PA FACTURA
                                                                        Dim OF1 As New Pnp
                                                                        Set_NotaCreditoPF = OF1.PNPLegalNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                                                                    Else
                                                                        ' Same Pnp class as the branch above, but
                                                                        ' PNPLegalNotaCr300 handles the 300 model.
                                                                        If ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then
                                                                            '----- SET PA FACTURA
                                                                            Dim OF1 As New Pnp
                                                                            Set_NotaCreditoPF = OF1.PNPLegalNotaCr300(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                                                                        Else
                                                                            ' Matches only the name ending in "Fi". The other
                                                                            ' names from the same make below end in different
                                                                            ' suffixes and reach different classes.
                                                                            If ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
                                                                                ' Epson_Ve's EPA_LegalNotaCr takes the order number
                                                                                ' as a string, so PedNum goes through CStr in the
                                                                                ' call below.
                                                                                Dim OF1 As New Epson_Ve

                                                                                '---- devolvera 0=NDC digital   o 1 = NDC fiscal
                                                                                Set_NotaCreditoPF = OF1.EPA_LegalNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, CStr(PedNum), nota1, nota2, serialprt1)
                                                                            Else
                                                                                ' The ARG suffix selects Epson_Arg and its method
                                                                                ' EPA_LegalNotaCr_A rather than EPA_LegalNotaCr.
                                                                                If ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then
                                                                                    Dim OF1 As New Epson_Arg
                                                                                    '---- devolvera 0=NDC digital   o 1 = NDC fiscal
                                                                                    If (cii.Length > 3 And clinti.Length > 2) Then 'cargar 26-10-2015
                                                                                        ' The guarding test measures clinti after the demo
                                                                                        ' prefix was added. That prefix alone is 12
                                                                                        ' characters, so in demo mode the clinti half of the
                                                                                        ' condition always holds. And evaluates both sides,
                                                                                        ' so cii and clinti must not be Nothing when this
                                                                                        ' name is configured.
                                                                                        Set_NotaCreditoPF = OF1.EPA_LegalNotaCr_A(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, CStr(PedNum), nota1, nota2, serialprt1)
                                                                                    Else
                                                                                        Set_NotaCreditoPF = OF1.EPA_LegalNotaCr_A(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, CStr(PedNum), nota1, nota2, serialprt1)
                                                                                    End If
                                                                                Else
                                                                                    ' The CHI suffix selects Epson_Chi, whose
                                                                                    ' EPA_LegalNotaCr has the same name and argument
                                                                                    ' order as Epson_Ve's.
                                                                                    If ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then
                                                                                        Dim OF1 As New Epson_Chi
                                                                                        '---- devolvera 0=NDC digital   o 1 = NDC fiscal
                                                                                        Set_NotaCreditoPF = OF1.EPA_LegalNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, CStr(PedNum), nota1, nota2, serialprt1)
                                                                                    Else
                                                                                        ' Two names map to the BMC class, each with its own
                                                                                        ' method.
                                                                                        If ImpresoraGlobal = "Impresora Fiscal BMC Camel" Then
                                                                                            Dim OF1 As New BMC
                                                                                            ' set_notaCreditoPf differs from the function name
                                                                                            ' only in letter case. VB identifiers are not
                                                                                            ' case-sensitive, so this still sets the return
                                                                                            ' value.
                                                                                            set_notaCreditoPf = OF1.BMC_Legnotacr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                                                                                        Else
                                                                                            ' BMC_TH34_Legnotacr is the second BMC method,
                                                                                            ' reached only by this exact name.
                                                                                            If ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
                                                                                                Dim OF1 As New BMC
                                                                                                set_notaCreditoPf = OF1.BMC_TH34_Legnotacr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                                                                                            Else
                                                                                                ' No driver is called for this model. The user is
                                                                                                ' told the credit note will not print.
                                                                                                If ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Then
                                                                                                    '----- SET PA FACTURA
                                                                                                    'AUN NO ESTA DISPONIBLE 

                                                                                                    MsgBox("¡No esta disponible esta función para la Bematech MP-20!" & vbNewLine & "¡Los productos ingresaran al Inventario, pero no se imprimirá la nota de credito!", MsgBoxStyle.Critical,
                                                                                                         "Nota de Credito deshabilitada")
                                                                                                    ' Returning True after the message makes the call
                                                                                                    ' report success although nothing is sent to a
                                                                                                    ' printer. MsgBox is modal, so the return happens
                                                                                                    ' only after the user closes the box.
                                                                                                    Set_NotaCreditoPF = True

                                                                                                Else
                                                                                                    ' Two model names share this branch through Or.
                                                                                                    ' Either one creates a Bematechm object and calls
                                                                                                    ' the same method.
                                                                                                    If ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then
                                                                                                        '----- SET PA NOTA DE credito
                                                                                                        Dim NC1 As New Bematechm

                                                                                                        ' Bm_LegNotaCr takes the order number as a string,
                                                                                                        ' so PedNum is converted with CStr.
                                                                                                        set_notaCreditoPf = NC1.Bm_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, CStr(PedNum), nota1, nota2, serialprt1)
                                                                                                    Else
                                                                                                        ' Both the "221/222" and the "280" names reach
                                                                                                        ' VMAX_LegNotaCR. The object name f280 does not
                                                                                                        ' limit this branch to one model.
                                                                                                        If ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or ImpresoraGlobal = "Impresora Fiscal Vmax 280" Then
                                                                                                            '----- SET PA FACTURA
                                                                                                            Dim f280 As New VMAX
                                                                                                            Set_NotaCreditoPF = f280.VMAX_LegNotaCR(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                                                                                                        Else
                                                                                                            ' The OLD name is a separate literal from the
                                                                                                            ' "221/222" name tested above. Because equality is
                                                                                                            ' exact, the legacy method VMAX_LegNotaCR_Old runs
                                                                                                            ' only for this name.
                                                                                                            If ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Then
                                                                                                                Dim f292 As New VMAX
                                                                                                                Set_NotaCreditoPF = f292.VMAX_LegNotaCR_Old(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                                                                                                            Else
                                                                                                                ' The 580 model uses VMAX_LegNotaCR_term, a third
                                                                                                                ' method on the same VMAX class.
                                                                                                                If ImpresoraGlobal = "Impresora Fiscal Vmax 580" Then
                                                                                                                    Dim f580 As New VMAX
                                                                                                                    Set_NotaCreditoPF = f580.VMAX_LegNotaCR_term(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                                                                                                                Else
                                                                                                                    ' VMAX_LegNotaCR300 serves the 300 model. The
                                                                                                                    ' object's name V3000 has no effect on which method
                                                                                                                    ' runs.
                                                                                                                    If ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
                                                                                                                        '----- SET PA FACTURA
                                                                                                                        Dim V3000 As New VMAX
                                                                                                                        Set_NotaCreditoPF = V3000.VMAX_LegNotaCR300(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                                                                                                                    Else
                                                                                                                        ' Creates hasar1 and calls HASLegalNotaCr. The next
                                                                                                                        ' branch calls a method with the same name, but on a
                                                                                                                        ' different class.
                                                                                                                        If ImpresoraGlobal = "Impresora Fiscal Hasar" Then
                                                                                                                            Dim OF1 As New hasar1
                                                                                                                            set_notaCreditoPf = OF1.HASLegalNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                                                                                                                        Else
                                                                                                                            ' The PA suffix selects the hasar_pa class. Only the
                                                                                                                            ' class differs from the branch above, since the
                                                                                                                            ' method name and arguments are identical.
                                                                                                                            If ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then

                                                                                                                                ' OF is a reserved word in VB, as in generic "Of"
                                                                                                                                ' clauses, so the brackets are needed to use it as a
                                                                                                                                ' variable name.
                                                                                                                                Dim [OF] As New hasar_pa
                                                                                                                                set_notaCreditoPf = [OF].HASLegalNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
                                                                                                                            Else
                                                                                                                                ' This is the last name tested. The empty Else after
                                                                                                                                ' it leaves the return value at its default, False,
                                                                                                                                ' for any unknown printer name.
                                                                                                                                If ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then
                                                                                                                                    Dim [OF] As New quorion
                                                                                                                                    ' QUO_LegNotaCr takes the order number as a string,
                                                                                                                                    ' so PedNum is converted with CStr, as for the other
                                                                                                                                    ' string-based drivers above.
                                                                                                                                    Set_NotaCreditoPF = [OF].QUO_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, CStr(PedNum), nota1, nota2, serialprt1)
                                                                                                                                Else

                                                                                                                                End If
                                                                                                                            End If
                                                                                                                        End If
                                                                                                                    End If
                                                                                                                End If
                                                                                                            End If
                                                                                                        End If
                                                                                                    End If
                                                                                                End If
                                                                                            End If
                                                                                        End If
                                                                                    End If
                                                                                End If
                                                                            End If

                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If

                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

        End If

    End Function

#End Region


End Class
