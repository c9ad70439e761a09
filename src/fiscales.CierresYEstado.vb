' Routes four fiscal-printer operations to the driver class that handles a given model: the
' operator/cashier close, the X report, the Z report and a printer status check. Each public
' function takes the model name as a string, compares it against fixed model names in an If/ElseIf
' chain, creates a new instance of the matching driver class and returns that driver's Boolean
' result. No state is kept between calls, so the functions can be called in any order, and each
' call works with a fresh driver object. A model name that matches no branch leaves the function
' result unassigned, so Visual Basic returns False, which is the same value as a failed operation.
' Adding a model means adding its name to the matching branch in every function, because the lists
' are kept separately in each one.
Partial Public Class fiscales

    ''' <summary>
    ''' Bixolon, VMAX, BMC and PNP drivers receive a number here that differs between models of the
    ''' same family; the value is passed through unchanged, and the driver's return value becomes
    ''' the result.
    ''' </summary>
    Public Function Set_CierreOperador(ByVal ImpresoraGlobal As String) As Boolean
        ' The Bixolon class serves many brands, and only the argument to BIO_Operador tells them
        ' apart: 44 for the SRP-270/280, 56 for the next group, 61 for HKA, 78 for Pantum, 35 and
        ' 48 for the two ACLAS names and 80 for OKI/Tally.
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Then
            Dim BIO_ As New Bixolon
            Set_CierreOperador = BIO_.BIO_Operador(44)


        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or
                ImpresoraGlobal = "Impresora Fiscal Custom Kube" Or ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Or
                ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Then
            ' The hyphenated "BIXOLON SRP-350" lands in this group with 56, while "BIXOLON SRP
            ' 350" with a space is a separate model name that goes to panama_fiscal further down.
            Dim BIO_ As New Bixolon
            Set_CierreOperador = BIO_.BIO_Operador(56)

        ElseIf ImpresoraGlobal = "Impresora Fiscal HKA 112" Or ImpresoraGlobal = "Impresora Fiscal HKA 80" Then
            Dim BIO_ As New Bixolon
            Set_CierreOperador = BIO_.BIO_Operador(61)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Then
            Dim BIO_ As New Bixolon
            Set_CierreOperador = BIO_.BIO_Operador(78)

        ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS" Then
            Dim BIO_ As New Bixolon
            Set_CierreOperador = BIO_.BIO_Operador(35)

        ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Then
            Dim BIO_ As New Bixolon
            Set_CierreOperador = BIO_.BIO_Operador(48)

            '' OKI Y SIMILARES MISMO COMANDO 
        ElseIf ImpresoraGlobal = "Impresora Fiscal OKI" Or ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Then
            Dim BIO_ As New Bixolon
            Set_CierreOperador = BIO_.BIO_Operador(80)

            '' PANAMA FISCAL BIXOLON SRP-350 ''
        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
            ' The Panama driver has its own method and argument, 6, and shares nothing with the
            ' Bixolon class above, even though the printer model is the same.
            Dim BIO_ As New panama_fiscal
            Set_CierreOperador = BIO_.Pam_BIO_Operador(6)

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Then
            ' Both PNP models use the same Pnp class and differ only in the argument, 38 for the
            ' PF 220 and 78 for the PF 300.
            Dim PNP_ As New Pnp
            Set_CierreOperador = PNP_.EPOPERADOR(38)

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then
            Dim PNP_ As New Pnp
            Set_CierreOperador = PNP_.EPOPERADOR(78)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
            ' The three Epson variants each have a separate class but call a method with the same
            ' name and no argument, so the choice of class alone sets the behaviour.
            Dim EP As New Epson_Ve
            Set_CierreOperador = EP.EPA_OPERADOR()

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then
            Dim EP As New Epson_Arg
            Set_CierreOperador = EP.EPA_OPERADOR()

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then
            Dim EP As New Epson_Chi
            Set_CierreOperador = EP.EPA_OPERADOR()

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Then
            Dim BMC_ As New BMC
            Set_CierreOperador = BMC_.BMC_Operador(35)

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            Dim BMC_ As New BMC
            Set_CierreOperador = BMC_.BMC_Operador(56)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Then
            ' The MP-20 branch and the MP-2100/MP-4000 branch below it make the same parameterless
            ' BM_Operador call, so all three Bematech names behave the same here.
            Dim BM_ As New Bematechm
            Set_CierreOperador = BM_.BM_Operador()

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then
            Dim BM_ As New Bematechm
            Set_CierreOperador = BM_.BM_Operador()

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or ImpresoraGlobal = "Impresora Fiscal Vmax 280" Then
            ' The VMAX models split by argument: 40 for the 221/222 (both entries) and the 280, 48
            ' for the 580 and 80 for the 300.
            Dim BM_ As New VMAX
            Set_CierreOperador = BM_.VMAX_OPERADOR(40)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 580" Then
            Dim BM_ As New VMAX
            Set_CierreOperador = BM_.VMAX_OPERADOR(48)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
            Dim BM_ As New VMAX
            Set_CierreOperador = BM_.VMAX_OPERADOR(80)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then
            ' Hasar and Hasar PA both pass 40 but use different classes, hasar1 and hasar_pa.
            Dim HAS_ As New hasar1
            Set_CierreOperador = HAS_.HASOPERADOR((40))

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then
            Dim HAS_ As New hasar_pa
            Set_CierreOperador = HAS_.HASOPERADOR((40))

        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then
            Dim BIO_ As New quorion
            Set_CierreOperador = BIO_.QUO_Operador()

        End If

    End Function


    ''' <summary>
    ''' The X report needs no model-specific argument, so models that had separate branches for the
    ''' operator close are merged here into one branch per driver class.
    ''' </summary>
    Public Function Set_CierreX(ByVal ImpresoraGlobal As String) As Boolean
        ' Every model handled by the Bixolon class in Set_CierreOperador shares this single
        ' branch, and BIO_CierreX takes no parameter. The chain uses Or rather than OrElse, so
        ' every comparison in the condition is evaluated, although the result is the same either
        ' way.
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Or
            ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or
            ImpresoraGlobal = "Impresora Fiscal ACLAS" Or ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Or
            ImpresoraGlobal = "Impresora Fiscal OKI" Or ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Or
                ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Or ImpresoraGlobal = "Impresora Fiscal Custom Kube" Or
                ImpresoraGlobal = "Impresora Fiscal HKA 112" Or ImpresoraGlobal = "Impresora Fiscal HKA 80" Or ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Or
                ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then

            Dim BIO_ As New Bixolon
            Set_CierreX = BIO_.BIO_CierreX()

            '' PANAMA FISCAL BIXOLON SRP-350 ''
        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
            ' Only the spaced name "BIXOLON SRP 350" reaches the Panama driver, while the
            ' hyphenated name is matched by the Bixolon group above.
            Dim BIO_ As New panama_fiscal
            Set_CierreX = BIO_.Pam_BIO_CierreX()

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Or ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then
            ' Both PNP models call the same EPCierreX, unlike the operator close, where they pass
            ' different numbers.
            Dim PNP_ As New Pnp
            Set_CierreX = PNP_.EPCierreX()

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
            Dim EP As New Epson_Ve
            Set_CierreX = EP.EPA_CierreX

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then
            Dim EP As New Epson_Arg
            Set_CierreX = EP.EPA_CierreX

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then
            Dim EP As New Epson_Chi
            Set_CierreX = EP.EPA_CierreX

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Or ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            Dim BMC_ As New BMC
            Set_CierreX = BMC_.BMC_CierreX()

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or
            ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then
            Dim BM_ As New Bematechm
            Set_CierreX = BM_.BM_CierreX()

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or
            ImpresoraGlobal = "Impresora Fiscal Vmax 280" Or ImpresoraGlobal = "Impresora Fiscal Vmax 580" Or
            ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
            ' All five VMAX names share one branch because VMAX_CierreX takes no argument.
            Dim VMAX_ As New VMAX
            Set_CierreX = VMAX_.VMAX_CierreX

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then
            Dim HAS_ As New hasar1
            Set_CierreX = HAS_.HASCierreX

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then
            Dim HAS_ As New hasar_pa
            Set_CierreX = HAS_.HASCierreX

        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then
            Dim QUO_ As New quorion
            Set_CierreX = QUO_.QUO_CierreX

        End If
    End Function


    ''' <summary>
    ''' The model lists and branch order match Set_CierreX exactly, with only the driver method
    ''' changed to the Z report. A model added to one of these functions needs to be added to the
    ''' other for both reports to work.
    ''' </summary>
    Public Function Set_CierreZ(ByVal ImpresoraGlobal As String) As Boolean
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Or
            ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or
            ImpresoraGlobal = "Impresora Fiscal ACLAS" Or ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Or
            ImpresoraGlobal = "Impresora Fiscal OKI" Or ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Or
                ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Or ImpresoraGlobal = "Impresora Fiscal Custom Kube" Or
                ImpresoraGlobal = "Impresora Fiscal HKA 112" Or ImpresoraGlobal = "Impresora Fiscal HKA 80" Or ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Or
                ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then

            Dim BIO_ As New Bixolon
            ' The result is whatever BIO_CierreZ returns, and no retry or status check is made
            ' here before or after the Z report.
            Set_CierreZ = BIO_.BIO_CierreZ

            '' PANAMA FISCAL BIXOLON SRP-350 ''
        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
            Dim BIO_ As New panama_fiscal
            ' Same spaced-name rule as in Set_CierreX: only "BIXOLON SRP 350" reaches
            ' Pam_BIO_CierreZ.
            Set_CierreZ = BIO_.Pam_BIO_CierreZ

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Or ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then
            Dim PNP_ As New Pnp
            Set_CierreZ = PNP_.EPCierreZ

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
            Dim EP As New Epson_Ve
            Set_CierreZ = EP.EPA_CierreZ

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then
            Dim EP As New Epson_Arg
            Set_CierreZ = EP.EPA_CierreZ

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then
            Dim EP As New Epson_Chi
            Set_CierreZ = EP.EPA_CierreZ

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Or ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            Dim BMC_ As New BMC
            Set_CierreZ = BMC_.BMC_CierreZ()

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or
            ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then
            Dim BM_ As New Bematechm
            Set_CierreZ = BM_.BM_CierreZ

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or
            ImpresoraGlobal = "Impresora Fiscal Vmax 280" Or ImpresoraGlobal = "Impresora Fiscal Vmax 580" Or
            ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
            Dim VMAX_ As New VMAX
            Set_CierreZ = VMAX_.VMAX_CierreZ

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then
            Dim HAS_ As New hasar1
            Set_CierreZ = HAS_.HASCierreZ

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then
            Dim HAS_ As New hasar_pa
            Set_CierreZ = HAS_.HASCierreZ

        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then
            Dim QUO_ As New quorion
            Set_CierreZ = QUO_.QUO_CierreZ

        End If
    End Function

    ''' <summary>
    ''' Gives the caller a status result for the selected model. An unknown model name returns
    ''' False, which the caller cannot tell apart from a printer that failed its check.
    ''' </summary>
    Public Function Get_CheckPF(ByVal ImpresoraGlobal As String) As Boolean
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Or
            ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or
            ImpresoraGlobal = "Impresora Fiscal ACLAS" Or ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Or
            ImpresoraGlobal = "Impresora Fiscal OKI" Or ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Or
                ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Or ImpresoraGlobal = "Impresora Fiscal Custom Kube" Or
                ImpresoraGlobal = "Impresora Fiscal HKA 112" Or ImpresoraGlobal = "Impresora Fiscal HKA 80" Or ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Or
                ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then

            Dim BIO_ As New Bixolon
            ' All Bixolon-family names share one status call, so the model-specific numbers used
            ' for the operator close play no part here.
            Get_CheckPF = BIO_.BIO_CheckPrinter()

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
            Dim bio_ As New panama_fiscal
            ' The Panama driver has its own status method, Pam_BIO_CheckPrinter, reached only by
            ' the spaced model name.
            Get_CheckPF = bio_.Pam_BIO_CheckPrinter()

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Or ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then
            Dim PNP_ As New Pnp
            Get_CheckPF = PNP_.EPCheckPrinter()

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
            Dim EP As New Epson_Ve
            Get_CheckPF = EP.EPA_CheckPrinter()

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then
            Dim EP As New Epson_Arg
            Get_CheckPF = EP.EPA_CheckPrinter()

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then
            Dim EP As New Epson_Chi
            Get_CheckPF = EP.EPA_CheckPrinter()

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Or ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            Dim BMC_ As New BMC
            ' BMC_CheckPrinter is called without parentheses, which Visual Basic treats the same
            ' as a call with no arguments.
            Get_CheckPF = BMC_.BMC_CheckPrinter

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or
            ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then
            Dim BM_ As New Bematechm
            ' For the Bematech models the status comes from BM_Ndoc rather than from a method
            ' named like the other drivers' checks, so the Boolean returned here is whatever
            ' BM_Ndoc returns.
            Get_CheckPF = BM_.BM_Ndoc()

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or
            ImpresoraGlobal = "Impresora Fiscal Vmax 280" Or ImpresoraGlobal = "Impresora Fiscal Vmax 580" Or
            ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
            Dim VMAX_ As New VMAX
            ' All five VMAX names share this branch, the same grouping as in the two report
            ' functions.
            Get_CheckPF = VMAX_.VMAX_CheckPrinter()

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then
            Dim HAS_ As New hasar1
            Get_CheckPF = HAS_.HASCheckPrinter()

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then
            Dim HAS_ As New hasar_pa
            Get_CheckPF = HAS_.HASCheckPrinter()

        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then
            Dim QUO_ As New quorion
            ' Quorion is the last branch, and a name that matches none of the branches before it
            ' leaves Get_CheckPF at its default value of False.
            Get_CheckPF = QUO_.QUO_CheckPrinter()

        End If
    End Function

End Class
