' Sends a debit note or a preliminary invoice to whichever fiscal printer model is configured, by
' matching the printer name string against a fixed list of names. Set_NotaDebitoPF marks the
' client name as demo when the class member ltrue is False and then calls a print routine for only
' a few models. Every other model in that list, and any unrecognised name, yields False.
' SET_PreFactura sends the totals, plus the class member Iva4, to a preliminary routine for every
' listed model, usually Bixolon.BIO_Preliminar with a different trailing integer per model. Each
' call creates a new driver object and returns its Boolean result as is.
Imports System.Data.OleDb
Imports System
Imports TfhkaNET
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices


Partial Public Class fiscales


    ''' <summary>
    ''' Prints a debit note for the model named in ImpresoraGlobal and returns the driver's Boolean,
    ''' or False when that model has no routine here. The payment, discount, surcharge, client and
    ''' document fields go to the driver in the same order in every branch, with clinti already
    ''' adjusted for demo mode.
    ''' </summary>
    Public Function Set_NotaDebitoPF(ByVal ImpresoraGlobal As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double,
                                     ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double,
                                     ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String,
                                     ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, _
                                     ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, _
                                     ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        ' Starts as False, so the empty Else branch at the end also returns False for a name that
        ' matches no branch.
        Dim resultado As Boolean
        Dim Nota As String = ""

        ' The caller's client name is kept here so the demo prefix is added once, to the original
        ' value.
        Dim savecliente As String = clinti
        ' When ltrue is False the prefix "DEMO ----- >" is put in front of the name. For example,
        ' "Cliente X" becomes "DEMO ----- >Cliente X". When ltrue is True, Nota stays "" and the
        ' name passes through unchanged.
        If ltrue = False Then
            Nota = "DEMO ----- >"
        End If
        ' clinti is reassigned before any branch runs, so every driver call below receives the
        ' possibly prefixed name.
        clinti = Nota & savecliente

        ' Branches compare the whole name literal, and the first match wins. "BIXOLON SRP-350"
        ' (hyphen) and "BIXOLON SRP 350" (space) are distinct names that reach different branches
        ' in both methods.
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Then

            ' This branch and the other plain "resultado = False" branches send nothing to any
            ' printer. They just report False to the caller.
            resultado = False

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Then

            resultado = False

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Then

            resultado = False

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Then


            Dim Bixolon As New Bixolon
            ' The SRP-812 uses its own debit-note routine in the Bixolon class. It passes PedNum
            ' as an Integer, as do the HKA 80, Pantum, ACLAS PP9 and DT230 branches.
            resultado = Bixolon.BIO_812_LegNotaDebito(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri,
                                                             tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo,
                                                             PedNum, nota1, nota2, serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Custom Kube" Then

            resultado = False

        ElseIf ImpresoraGlobal = "Impresora Fiscal HKA 112" Then


            resultado = False

        ElseIf ImpresoraGlobal = "Impresora Fiscal HKA 80" Then


            Dim Bixolon As New Bixolon
            ' The HKA 80 name is handled by the Bixolon class, through a routine separate from the
            ' SRP-812 one.
            resultado = Bixolon.BIO_80LegNotaDebito(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri,
                                                          tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo,
                                                          PedNum, nota1, nota2, serialprt1)


        ElseIf ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Then

            Dim Bixolon As New Bixolon
            resultado = Bixolon.Pantum_LegNotaDebito(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri,
                                                           tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo,
                                                           PedNum, nota1, nota2, serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then


            resultado = False

        ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS" Then


            resultado = False


        ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Then

            Dim Bixolon As New Bixolon
            resultado = Bixolon.ACLPP9_LegNotaDebito(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri,
                                                          tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo,
                                                          PedNum, nota1, nota2, serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal OKI" Or ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Then


            ' OKI and Dascom Tally 1125 share one branch, and both give False.
            resultado = False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Then

            Dim Bixolon As New Bixolon
            resultado = Bixolon.DT230_LegNotaDebito(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri,
                                                           tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo,
                                                           PedNum, nota1, nota2, serialprt1)


        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
            Dim pago_fiscal As New panama_fiscal
            ' Only this branch goes through panama_fiscal, and it converts the order number with
            ' CStr. For example, 1502 is passed as "1502".
            resultado = pago_fiscal.Pam_BIO_Nota_debito(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, _
                                                               diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, CStr(PedNum), nota1, nota2, serialprt1)


        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Then


            resultado = False

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then

            resultado = False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then

            Dim Epson_Ve As New Epson_Ve
            ' The Venezuelan and Argentine Epson branches call a method of the same name,
            ' EPA_LegNotaDebito, on different classes with identical arguments.
            resultado = Epson_Ve.EPA_LegNotaDebito(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri,
                                                         tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then

            Dim Epson_Arg As New Epson_Arg
            resultado = Epson_Arg.EPA_LegNotaDebito(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri,
                                                         tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then

            resultado = False

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Then

            resultado = False

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then


            resultado = False


        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Then


            ' This modal box stops the flow until the user closes it. After that the method still
            ' returns False, so the caller sees the same result as the silent branches.
            MsgBox("¡No esta disponible esta función para la Bematech MP-20!" & vbNewLine & _
                   "¡Los productos ingresaran al Inventario, pero no se imprimirá la nota de credito!", MsgBoxStyle.Critical, "Nota de Credito deshabilitada")

            resultado = False


        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then

            resultado = False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or
        ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or ImpresoraGlobal = "Impresora Fiscal Vmax 280" Or
        ImpresoraGlobal = "Impresora Fiscal Vmax 580" Or ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then

            resultado = False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then


            resultado = False


        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then

            resultado = False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then


            resultado = False

        Else


        End If
        ' The Boolean comes straight from the chosen driver, or is False for the stub branches and
        ' unknown names.
        Return resultado
    End Function

    ''' <summary>
    ''' Prints a preliminary invoice for the named model and returns the driver's Boolean. PCS is
    ''' optional, defaults to False and is passed on to every routine.
    ''' </summary>
    Public Function SET_PreFactura(ByVal ImpresorAglobal As String, ByVal MesOx As String, ByVal Obji As Object, ByVal SubTotal As Double, _
                                    ByVal b1 As Double, ByVal SubEx As Double, ByVal i1a As Double, ByVal TTotal As Double, ByVal prRec As Double, _
                                   ByVal Tot_Recargo As Double, ByVal Tot_imp4 As Double, ByVal FechaEmite As String, _
                                   Optional ByVal PCS As Boolean = False) As Boolean
        ' Stays False only when no branch matches, because every listed model assigns a driver
        ' result below.
        Dim resultado As Boolean
        If ImpresorAglobal = "Impresora Fiscal BIXOLON SRP-270" Then

            Dim Bixolon As New Bixolon
            ' Iva4 is not a parameter here; it is read from the class, so its current value at
            ' call time goes to the printer. The last argument is the only thing that differs
            ' between many of the Bixolon branches.
            resultado = Bixolon.BIO_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS, 44)

        ElseIf ImpresorAglobal = "Impresora Fiscal BIXOLON SRP-280" Then

            Dim Bixolon As New Bixolon
            resultado = Bixolon.BIO_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS, 44)


        ElseIf ImpresorAglobal = "Impresora Fiscal BIXOLON SRP-350" Then

            Dim Bixolon As New Bixolon
            ' SRP-350, SRP-812, Custom Kube and STAR HSP7000 all make the identical call with 56,
            ' while SRP-270 and SRP-280 use 44.
            resultado = Bixolon.BIO_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS, 56)

        ElseIf ImpresorAglobal = "Impresora Fiscal BIXOLON SRP-812" Then


            Dim Bixolon As New Bixolon
            resultado = Bixolon.BIO_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS, 56)

        ElseIf ImpresorAglobal = "Impresora Fiscal Custom Kube" Then


            Dim Bixolon As New Bixolon
            resultado = Bixolon.BIO_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS, 56)

        ElseIf ImpresorAglobal = "Impresora Fiscal HKA 112" Or ImpresorAglobal = "Impresora Fiscal HKA 80" Then


            Dim Bixolon As New Bixolon
            ' HKA 112 and HKA 80 share this branch with 61. For the debit note, only HKA 80 has a
            ' routine.
            resultado = Bixolon.BIO_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS, 61)

        ElseIf ImpresorAglobal = "Impresora Fiscal Pantum 3100DL" Then

            Dim Bixolon As New Bixolon
            ' Pantum 3100DL and Dascom Tally 1125 both pass 78 to the same routine.
            resultado = Bixolon.BIO_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS, 78)

        ElseIf ImpresorAglobal = "Impresora Fiscal STAR HSP7000" Then

            Dim Bixolon As New Bixolon
            resultado = Bixolon.BIO_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS, 56)

        ElseIf ImpresorAglobal = "Impresora Fiscal ACLAS" Then

            Dim Bixolon As New Bixolon
            resultado = Bixolon.BIO_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS, 32)

        ElseIf ImpresorAglobal = "Impresora Fiscal ACLAS PP9" Then

            Dim Bixolon As New Bixolon
            resultado = Bixolon.BIO_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS, 48)
        ElseIf ImpresorAglobal = "Impresora Fiscal OKI" Then

            Dim Bixolon As New Bixolon
            resultado = Bixolon.BIO_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS, 80)

        ElseIf ImpresorAglobal = "Impresora Fiscal Dascom Tally 1125" Then

            Dim Bixolon As New Bixolon
            resultado = Bixolon.BIO_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS, 78)

        ElseIf ImpresorAglobal = "Impresora Fiscal Dascom DT230" Then

            Dim Bixolon As New Bixolon
            resultado = Bixolon.BIO_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS, 64)


        ElseIf ImpresorAglobal = "Impresora Fiscal BIXOLON SRP 350" Then

            Dim pago_fiscal As New panama_fiscal
            ' The Panama routine takes neither Iva4, Tot_imp4 nor a trailing integer. It gets the
            ' remaining totals, the date and PCS.
            resultado = pago_fiscal.Pam_BIO_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, FechaEmite, PCS)

        ElseIf ImpresorAglobal = "Impresora Fiscal PNP PF 220" Then


            Dim pnp As New Pnp
            ' Both PNP models use Pnp.EP_Preliminar and differ only in the trailing integer: 40
            ' for the PF 220 and 80 for the PF 300.
            resultado = pnp.EP_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS, 40)
        ElseIf ImpresorAglobal = "Impresora Fiscal PNP PF 300" Then

            Dim pnp As New Pnp
            resultado = pnp.EP_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS, 80)
        ElseIf ImpresorAglobal = "Impresora Fiscal Epson TM-T88IV Fi" Then

            Dim Epson_Ve As New Epson_Ve
            ' The three Epson classes take the same arguments with no trailing integer.
            resultado = Epson_Ve.EPA_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS)

        ElseIf ImpresorAglobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then

            Dim Epson_Arg As New Epson_Arg
            resultado = Epson_Arg.EPA_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS)
        ElseIf ImpresorAglobal = "Impresora Fiscal Epson TM-T88IV CHI" Then

            Dim Epson_Chi As New Epson_Chi
            resultado = Epson_Chi.EPA_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS)


        ElseIf ImpresorAglobal = "Impresora Fiscal BMC Camel" Then

            Dim Bmc As New BMC
            ' Both BMC models use BMC_Preliminar, with 44 for the Camel and 56 for the TH34-EJ.
            resultado = Bmc.BMC_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS, 44)
        ElseIf ImpresorAglobal = "Impresora Fiscal BMC TH34-EJ" Then

            Dim Bmc As New BMC
            resultado = Bmc.BMC_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS, 56)


        ElseIf ImpresorAglobal = "Impresora Fiscal Bematech MP-20" Then


            Dim Bematech As New Bematechm
            ' The MP-20 gets a preliminary invoice here even though its debit-note branch above
            ' only shows a message. All three Bematech names make the same call.
            resultado = Bematech.BM_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS)
        ElseIf ImpresorAglobal = "Impresora Fiscal Bematech MP-2100" Or ImpresorAglobal = "Impresora Fiscal Bematech MP-4000" Then


            Dim Bematech As New Bematechm
            resultado = Bematech.BM_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS)


        ElseIf ImpresorAglobal = "Impresora Fiscal Vmax 221/222" Or
        ImpresorAglobal = "Impresora Fiscal Vmax 221/222 OLD" Or ImpresorAglobal = "Impresora Fiscal Vmax 280" Or
        ImpresorAglobal = "Impresora Fiscal Vmax 580" Or ImpresorAglobal = "Impresora Fiscal Vmax 300" Then

            Dim Vmax As New VMAX
            ' All five Vmax names share one VMAX_Preliminar call with 40. Adding a Vmax model
            ' means extending this Or chain.
            resultado = Vmax.VMAX_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS, 40)

        ElseIf ImpresorAglobal = "Impresora Fiscal Hasar" Then


            Dim Hasar As New hasar1
            ' Hasar and Hasar PA use different classes, hasar1 and hasar_pa, that expose a method
            ' with the same name and both receive 40.
            resultado = Hasar.HASPreliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS, 40)
        ElseIf ImpresorAglobal = "Impresora Fiscal Hasar PA" Then

            Dim Hasar As New hasar_pa
            resultado = Hasar.HASPreliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS, 40)

        ElseIf ImpresorAglobal = "Impresora Fiscal Quorion MF" Then


            Dim quorion As New quorion
            ' Quorion MF is the only model that passes 38.
            resultado = quorion.QUO_Preliminar(MesOx, Obji, SubTotal, b1, SubEx, i1a, TTotal, prRec, Tot_Recargo, Iva4, Tot_imp4, FechaEmite, PCS, 38)

        Else


        End If
        ' Returns the driver's result unchanged. A False from a driver and a False from an unknown
        ' name look the same to the caller.
        Return resultado
    End Function

End Class
