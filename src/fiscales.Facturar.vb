' Prints one sale on whichever fiscal printer the caller names. It compares the printer
' description string with `=` against a fixed list of literals, creates a new helper object for
' the matching entry and hands it every sale argument. Before the printer is chosen, the customer
' name may get a fixed text prefix, depending on the class-level flag ltrue, so every driver
' receives the same adjusted name. At most one branch runs per call, because all literals differ,
' and that branch's Boolean return becomes the function's result. A description that matches no
' literal skips every driver and returns False.
Partial Public Class fiscales

    ''' <summary>
    ''' Returns the chosen driver's Boolean. All branches forward the same arguments in the same
    ''' order, with clinti already adjusted and an empty string as the final argument. Many branches
    ''' wrap PedNum in CInt, so for those printers PedNum must hold text convertible to Integer. An
    ''' empty or non-numeric order number makes CInt throw before any driver runs, and nothing in
    ''' this method catches it.
    ''' </summary>
    Public Function Set_FacturarPF(ByVal ImpresoraGlobal As String, ByVal det_Pago As String, ByVal Obji As Object,
                                   ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double,
                                   ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double,
                                   ByVal Tot_imp4 As Double, ByVal Cond_pago As Boolean, ByVal clinti As String,
                                   ByVal cii As String, ByVal diri As String, ByVal tili As String,
                                   ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String,
                                   ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String,
                                   ByVal Mipago1 As Double, ByVal mensajeNuevo As String,
                                   ByVal Otromensaje As String, ByVal PedNum As String) As Boolean
        ' A Boolean starts as False, so when no printer literal matches, the method returns False
        ' without contacting any device.
        Dim result As Boolean
        ' Stays empty unless the prefix applies, so the later concatenation then leaves the
        ' customer name unchanged.
        Dim str As String = ""

        ' Keeps the name as the caller passed it, because clinti is overwritten below with the
        ' prefixed form.
        Dim strcli As String = clinti
        ' ltrue is class state that is neither declared nor set in this method, so its value
        ' depends on whatever ran earlier on this instance.
        If ltrue = False Then

            ' Only this assignment gives str a non-empty value.
            str = "DEMO ----- >"

        End If

        ' Example: with ltrue False and a customer "Cliente 1", clinti becomes "DEMO -----
        ' >Cliente 1". With ltrue True it stays "Cliente 1". Because clinti is ByVal, the caller's
        ' own variable is not changed.
        clinti = str & strcli

        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Then
            ' Each branch builds its own helper instance per call, so no driver object or its
            ' state carries over between sales through this method.
            Dim bio_270 As New Bixolon

            ' The same helper class serves several models, and each model has its own method.
            ' Choosing the wrong literal therefore runs a different print routine, not just a
            ' different setting.
            result = bio_270.BIO270_Legal(det_Pago, Obji, MontoApagar, prdes,
                                          Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili,
                                          FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco,
                                          Mipago1, mensajeNuevo, CInt(PedNum), Otromensaje, "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Then

            Dim bio_280 As New Bixolon
            ' Same argument list as the previous branch. Only the method called on the helper
            ' differs.
            result = bio_280.BIO_280_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago,
                                           clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                                           OtroLoco, Mipago1, mensajeNuevo, CInt(PedNum), Otromensaje, "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Then

            Dim bio_350 As New Bixolon
            ' This hyphenated literal uses the shared helper class and CInt(PedNum). The similar
            ' unhyphenated literal further down goes to a different class.
            result = bio_350.BIO_350_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago,
                                           clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                                           OtroLoco, Mipago1, mensajeNuevo, CInt(PedNum), Otromensaje, "")
        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Then

            Dim bio_812 As New Bixolon
            ' PedNum is converted with CInt here too, so a non-numeric order number fails in this
            ' branch.
            result = bio_812.BIO_812_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago,
                                           clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                                           OtroLoco, Mipago1, mensajeNuevo, CInt(PedNum), Otromensaje, "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal Custom Kube" Then

            Dim bio_312 As New Bixolon
            ' Although the variable name suggests a numbered model, this branch serves the literal
            ' tested just above and calls its own method.
            result = bio_312.Cust_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago,
                                        clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                                        OtroLoco, Mipago1, mensajeNuevo, CInt(PedNum), Otromensaje, "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal HKA 112" Then

            Dim bio_hka112 As New Bixolon
            ' Uses the same helper class as the branches above, with a method specific to this
            ' model.
            result = bio_hka112.BIO_112Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago,
                                             clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                                             OtroLoco, Mipago1, mensajeNuevo, CInt(PedNum), Otromensaje, "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal HKA 80" Then

            Dim bio_hka80 As New Bixolon
            ' Same argument shape as the previous branch. Only the method called differs.
            result = bio_hka80.BIO_80Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago,
                                           clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                                           OtroLoco, Mipago1, mensajeNuevo, CInt(PedNum), Otromensaje, "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Then

            Dim pantum As New Bixolon
            ' Still uses the same helper class, even though the model family differs from the
            ' earlier branches.
            result = pantum.Pantum_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago,
                                         clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                                         OtroLoco, Mipago1, mensajeNuevo, CInt(PedNum), Otromensaje, "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then

            Dim star7000 As New Bixolon
            ' Same helper class and argument order; PedNum again goes through CInt.
            result = star7000.Star7000_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago,
                                             clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                                             OtroLoco, Mipago1, mensajeNuevo, CInt(PedNum), Otromensaje, "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS" Then

            Dim acl As New Bixolon
            ' This model and the one in the next branch use separate methods, so the two literals
            ' are not interchangeable.
            result = acl.ACL_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago,
                                   clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                                   OtroLoco, Mipago1, mensajeNuevo, CInt(PedNum), Otromensaje, "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Then

            Dim acl9 As New Bixolon
            ' The variant of the previous model, with its own method on the same helper class.
            result = acl9.ACLPP9_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago,
                                       clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                                       OtroLoco, Mipago1, mensajeNuevo, CInt(PedNum), Otromensaje, "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal OKI" Then

            Dim Oki As New Bixolon
            ' Same helper class, with this model's method and the integer order number.
            result = Oki.Oki_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti,
                                   cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco,
                                   Mipago1, mensajeNuevo, CInt(PedNum), Otromensaje, "")


        ElseIf ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Then

            Dim Tas As New Bixolon
            ' Same helper class. The last arguments again end with Otromensaje and an empty
            ' string.
            result = Tas.Tas_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti,
                                   cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco,
                                   Mipago1, mensajeNuevo, CInt(PedNum), Otromensaje, "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Then

            Dim Dt230 As New Bixolon
            ' Same helper class and argument order as the branch above.
            result = Dt230.DT230_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti,
                                   cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco,
                                   Mipago1, mensajeNuevo, CInt(PedNum), Otromensaje, "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then

            ' Differs from the hyphenated literal earlier only by a space instead of a hyphen, yet
            ' it builds a panama_fiscal object instead.
            Dim panusb As New panama_fiscal
            ' Passes PedNum as the raw string without CInt, so a non-numeric order number does not
            ' throw here.
            result = panusb.Pam_BIO_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti,
                                   cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco,
                                   Mipago1, mensajeNuevo, PedNum, Otromensaje, "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Then

            Dim Pn2 As New Pnp
            ' Uses the Pnp class. Its method for this model takes PedNum as an integer.
            result = Pn2.PNPLegal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti,
                                  cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco,
                                  Mipago1, mensajeNuevo, CInt(PedNum), Otromensaje, "")
        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then

            Dim Pn3 As New Pnp
            ' Same Pnp class with a separate method for this model; PedNum is still converted with
            ' CInt.
            result = Pn3.PNPLegal300(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti,
                                  cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco,
                                  Mipago1, mensajeNuevo, CInt(PedNum), Otromensaje, "")
        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
            Dim ep_lan As New Epson_Ve
            ' Passes PedNum as a string, so no integer conversion happens on this path.
            result = ep_lan.EPA_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti,
                                cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco,
                                Mipago1, mensajeNuevo, PedNum, Otromensaje, "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then

            ' Derived from the contributor flag and CajasBul. Flag True with CajasBul "I..." gives
            ' "1". Flag True with any other first character gives "0". Flag False gives "2".
            Dim tipd As String = "0"
            ' IsContribuyente is not declared in this method, so its value comes from state set
            ' elsewhere.
            If IsContribuyente = True Then
                ' Left takes only the first character. An empty CajasBul gives "" and therefore
                ' the "0" case.
                If Microsoft.VisualBasic.Left(CajasBul, 1) = "I" Then
                    tipd = "1"
                Else
                    ' Repeats the initial value, so a contributor without the "I" prefix ends with
                    ' the same tipd as before the If.
                    tipd = "0"
                End If
            Else
                ' A non-contributor gets "2" whatever CajasBul holds.
                tipd = "2"
            End If

            ' One object serves both the A and B variants chosen below.
            Dim ep_lanArg As New Epson_Arg

            ' Here CajasBul selects the routine rather than being only a field to print. "1"
            ' selects variant A. "2", an empty value and any other text select variant B.
            If CajasBul = "1" Then
                result = ep_lanArg.EPA_Legal_A(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti,
                                        cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco,
                                        Mipago1, mensajeNuevo, PedNum, Otromensaje, "")
            ElseIf CajasBul = "2" Then
                ' Explicit "2" case. It calls the same B method as the Else branch below.
                result = ep_lanArg.EPA_Legal_B(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti,
                                        cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco,
                                        Mipago1, mensajeNuevo, PedNum, Otromensaje, "")
            Else
                ' Catch-all for every CajasBul value other than "1" and "2". It uses the B
                ' routine, so unexpected values still print.
                result = ep_lanArg.EPA_Legal_B(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti,
                                        cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco,
                                        Mipago1, mensajeNuevo, PedNum, Otromensaje, "")
            End If

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then

            Dim ep_lanChi As New Epson_Chi
            ' Has the same method name as an earlier branch but runs on a different class, so the
            ' object type decides which code runs.
            result = ep_lanChi.EPA_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti,
                                cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco,
                                Mipago1, mensajeNuevo, PedNum, Otromensaje, "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Then
            Dim ep_bmc As New BMC
            ' Uses the BMC class. Its method for this model needs an integer order number via
            ' CInt.
            result = ep_bmc.BMC_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti,
                                cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco,
                                Mipago1, mensajeNuevo, CInt(PedNum), Otromensaje, "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then

            Dim ep_bmcth34 As New BMC
            ' The second BMC model, with its own method and the same CInt conversion of PedNum.
            result = ep_bmcth34.BMC_TH34_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago,
                                         clinti,
                                         cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco,
                                         Mipago1, mensajeNuevo, CInt(PedNum), Otromensaje, "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Then
            Dim ep_bm As New Bematechm
            ' Passes PedNum as a string, so no integer conversion is needed.
            result = ep_bm.Bm_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti,
                                cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco,
                                Mipago1, mensajeNuevo, PedNum, Otromensaje, "")
        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then
            ' Two model literals share this branch. Either description reaches the same Bm_Legal
            ' call as the branch above.
            Dim ep_bm2 As New Bematechm
            result = ep_bm2.Bm_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti,
                                cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco,
                                Mipago1, mensajeNuevo, PedNum, Otromensaje, "")
        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or ImpresoraGlobal = "Impresora Fiscal Vmax 280" Then
            Dim ep_vx As New VMAX
            ' Both literals tested on this branch print through the same VMAX_Legal method.
            result = ep_vx.VMAX_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti,
                                cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco,
                                Mipago1, mensajeNuevo, PedNum, Otromensaje, "")
        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Then
            Dim ep_vxsd As New VMAX
            ' The "OLD" literal is tested separately and calls its own method, even though its
            ' name starts like the shared literal above.
            result = ep_vxsd.VMAX_Legal_OLD(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti,
                                cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco,
                                Mipago1, mensajeNuevo, PedNum, Otromensaje, "")
        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 580" Then
            Dim ep_vxtd As New VMAX
            ' The variable name matches the next branch's variable. This is legal because each
            ' ElseIf block has its own scope.
            result = ep_vxtd.VMAX_Legal_term(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti,
                                cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco,
                                Mipago1, mensajeNuevo, PedNum, Otromensaje, "")
        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
            Dim ep_vxtd As New VMAX
            ' A separate method for this model. Its inputs match the other VMAX calls, including
            ' PedNum as a string.
            result = ep_vxtd.VMAX_Legal300(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti,
                                cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco,
                                Mipago1, mensajeNuevo, PedNum, Otromensaje, "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then

            Dim has As New hasar1()
            ' hasar1 and hasar_pa both expose HASLegal. The class created here, not the method
            ' name, decides which implementation runs.
            result = has.HASLegal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                                  diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1,
                                  mensajeNuevo, CInt(PedNum), Otromensaje, "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then

            Dim hasPa As New hasar_pa()
            ' Same call shape as the previous branch but on hasar_pa. PedNum must again be
            ' convertible with CInt.
            result = hasPa.HASLegal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                                  diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1,
                                  mensajeNuevo, CInt(PedNum), Otromensaje, "")

        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then

            Dim nquo As New quorion
            ' Passes PedNum as a string. No branch has run by the time this last literal is
            ' compared, so an unmatched description falls through here.
            result = nquo.QUO_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                                  diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, OtroLoco, Mipago1,
                                  mensajeNuevo, PedNum, Otromensaje, "")

        End If

        ' Returns whatever the single executed driver reported, or False when no literal matched.
        Return result

    End Function

End Class
