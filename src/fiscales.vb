' Routes fiscal-printer operations to a per-model class chosen from a printer-name string. Each of
' the four public methods compares ImpresoraGlobal against fixed names in an If/ElseIf chain. On a
' match it creates a new instance of the matching class and calls that class's method for the
' operation, and nothing is kept between calls. Several names can share one class; for example,
' fourteen names all go to Bixolon. Some listed names have empty branches, and a name that matches
' no branch makes no call at all.
Partial Public Class fiscales

#Region "funciones Fiscales"
    ''' <summary>
    ''' Reassigns payment methods for three groups of models. A message box confirms only when the
    ''' class method returns True; a False return ends the method with nothing shown.
    ''' </summary>
    Public Sub Set_Configurar(ImpresoraGlobal As String)
        ' The list is joined with Or rather than OrElse, so every name is compared even after a
        ' match. The result is the same; only the amount of work differs. Names must match
        ' exactly, including hyphens and spaces.
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or ImpresoraGlobal = "Impresora Fiscal ACLAS" Or ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Or ImpresoraGlobal = "Impresora Fiscal OKI" Or ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Or ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Or ImpresoraGlobal = "Impresora Fiscal Custom Kube" Or ImpresoraGlobal = "Impresora Fiscal HKA 112" Or ImpresoraGlobal = "Impresora Fiscal HKA 80" Or ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Or ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then
            Dim DllFiscal As New Bixolon
            Dim retorno As Boolean = DllFiscal.BIO_AsignarMediosDePago()
            If retorno Then
                MsgBox("Medios de Pagos reasignados", MsgBoxStyle.Information, "Medios de Pagos Fiscales")
            End If
        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
            ' This name differs from the Bixolon group's "BIXOLON SRP-350" only by a space in
            ' place of the hyphen, and it routes to panama_fiscal instead. Editing either string
            ' moves that model to the other class.
            Dim DllFiscal As New panama_fiscal
            Dim retorno As Boolean = DllFiscal.Pam_BIO_AsignarMediosDePago()
            If retorno Then
                MsgBox("Medios de Pagos reasignados", MsgBoxStyle.Information, "Medios de Pagos Fiscales")
            End If
        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Or ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Or ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            ' Both BMC names share one class, and the confirmation text is the same as in the
            ' other two branches, so the message alone does not tell which class ran.
            Dim DllFiscal As New BMC
            Dim retorno As Boolean = DllFiscal.BMC_AsignarMediosDePago()
            If retorno Then
                MsgBox("Medios de Pagos reasignados", MsgBoxStyle.Information, "Medios de Pagos Fiscales")
            End If
        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then
        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or ImpresoraGlobal = "Impresora Fiscal Vmax 280" Or ImpresoraGlobal = "Impresora Fiscal Vmax 580" Or ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then
        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then
        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then
        End If
    End Sub
    ''' <summary>
    ''' Calls each model's start-up method. Every listed name except the three Bematech names has a
    ''' call here. No return value is read, so any failure handling is left to the called class.
    ''' </summary>
    Public Sub Set_IniciaPF(ImpresoraGlobal As String)
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or ImpresoraGlobal = "Impresora Fiscal ACLAS" Or ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Or ImpresoraGlobal = "Impresora Fiscal OKI" Or ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Or ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Or ImpresoraGlobal = "Impresora Fiscal Custom Kube" Or ImpresoraGlobal = "Impresora Fiscal HKA 112" Or ImpresoraGlobal = "Impresora Fiscal HKA 80" Or ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Or ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then
            Dim DllFiscal As New Bixolon

            DllFiscal.BIO_Inicia()
        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
            Dim DllFiscal As New panama_fiscal

            DllFiscal.Pam_BIO_Inicia()
        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Or ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then
            Dim Ft As New Pnp
            Ft.PNPiniciaPuerto()
        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
            ' The three Epson names each use a different class (Epson_Ve, Epson_Arg, Epson_Chi).
            ' All of them expose EPA_Inicia, so the calls look alike but reach different code.
            Dim DllFiscal As New Epson_Ve
            DllFiscal.EPA_Inicia()
        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then
            Dim DllFiscal As New Epson_Arg

            DllFiscal.EPA_Inicia()
        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then
            Dim DllFiscal As New Epson_Chi
            DllFiscal.EPA_Inicia()
        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Or ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            Dim DllFiscal As New BMC
            DllFiscal.BMC_Inicia()
        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Then

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or ImpresoraGlobal = "Impresora Fiscal Vmax 280" Or ImpresoraGlobal = "Impresora Fiscal Vmax 580" Or ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
            Dim DllFiscal As New VMAX
            DllFiscal.VMAX_Inicia()
        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then
            ' "Hasar" and "Hasar PA" are separate names with separate classes and different method
            ' names, HASiniciaF and HASinicia, so they cannot be merged by just adding a name to
            ' one branch.
            Dim DllFiscal As New hasar1
            DllFiscal.HASiniciaF()
        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then
            Dim DllFiscal As New hasar_pa
            DllFiscal.HASinicia()
        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then
            Dim DllFiscal As New quorion

            DllFiscal.QUO_Inicia()
        End If


    End Sub
    ''' <summary>
    ''' Runs a model's function chosen by casa. The values 0 and 1 pick two fixed options, and any
    ''' other Short value falls into a third case. For classes that take an index, that third case
    ''' passes 2, so casa = 5 or casa = -1 both end as index 2. For PNP, BMC, Bematech, VMAX, Hasar,
    ''' Hasar PA and Quorion, the third case makes no printer call and zeroes NDebitogeneral and
    ''' NControlft instead.
    ''' </summary>
    Public Sub Get_FuncionesPF(ByVal ImpresoraGlobal As String, ByVal casa As Short)

        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or ImpresoraGlobal = "Impresora Fiscal ACLAS" Or ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Or ImpresoraGlobal = "Impresora Fiscal OKI" Or ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Or ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Or ImpresoraGlobal = "Impresora Fiscal Custom Kube" Or ImpresoraGlobal = "Impresora Fiscal HKA 112" Or ImpresoraGlobal = "Impresora Fiscal HKA 80" Or ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Or ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then
            Dim DllFiscal As New Bixolon
            ' casa is mapped to a literal instead of being passed through. This keeps the index
            ' sent to the class at 0, 1 or 2, whatever casa holds.
            If casa = 0 Then
                DllFiscal.BIO_func(0)
            ElseIf casa = 1 Then
                DllFiscal.BIO_func(1)
            Else
                DllFiscal.BIO_func(2)
            End If
        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
            Dim DllFiscal As New panama_fiscal
            If casa = 0 Then
                DllFiscal.Pam_BIO_funciones(0)
            ElseIf casa = 1 Then
                DllFiscal.Pam_BIO_funciones(1)
            Else
                DllFiscal.Pam_BIO_funciones(2)
            End If
        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Or ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then
            Dim Fiscal As New Pnp
            If casa = 0 Then
                Fiscal.EPFunciones(0)
            ElseIf casa = 1 Then
                Fiscal.EPFunciones(1)
            Else
                ' Sets NDebitogeneral to zero and then copies it into NControlft, so both end at
                ' 0. The assignment order matters because NControlft takes NDebitogeneral's value
                ' after the reset.
                NDebitogeneral = 0
                NControlft = NDebitogeneral
            End If
        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
            Dim DllFiscal As New Epson_Ve
            If casa = 0 Then
                DllFiscal.EPA_funciones(0)
            ElseIf casa = 1 Then
                DllFiscal.EPA_funciones(1)
            Else
                DllFiscal.EPA_funciones(2)
            End If
        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then
            Dim DllFiscal As New Epson_Arg
            If casa = 0 Then
                DllFiscal.EPA_funciones(0)
            ElseIf casa = 1 Then
                DllFiscal.EPA_funciones(1)
            Else
                DllFiscal.EPA_funciones(2)
            End If

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then
            Dim DllFiscal As New Epson_Chi
            If casa = 0 Then
                DllFiscal.EPA_funciones(0)
            ElseIf casa = 1 Then
                DllFiscal.EPA_funciones(1)
            Else
                DllFiscal.EPA_funciones(2)
            End If
        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Or ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            ' BMC takes no index. casa 0 calls BMC_funciones and casa 1 calls BMC_funcionesN, the
            ' same split that Bematech and Quorion use below.
            Dim DllFiscal As New BMC
            If casa = 0 Then
                DllFiscal.BMC_funciones()
            ElseIf casa = 1 Then
                DllFiscal.BMC_funcionesN()
            Else
                NDebitogeneral = 0
                NControlft = NDebitogeneral
            End If
        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then
            ' Here the three Bematech names share the Bematechm class, while Set_IniciaPF and
            ' SET_AsignarMensaje leave these names with empty branches.
            Dim DllFiscal As New Bematechm
            If casa = 0 Then
                DllFiscal.BM_FuncioneS()
            ElseIf casa = 1 Then
                DllFiscal.BM_FuncioneN()
            Else
                NDebitogeneral = 0
                NControlft = NDebitogeneral
            End If
        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or ImpresoraGlobal = "Impresora Fiscal Vmax 280" Or ImpresoraGlobal = "Impresora Fiscal Vmax 580" Or ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
            Dim DllFiscal As New VMAX
            If casa = 0 Then
                DllFiscal.Vmax_Funciones(0)
            ElseIf casa = 1 Then
                DllFiscal.Vmax_Funciones(1)
            Else
                NDebitogeneral = 0
                NControlft = NDebitogeneral
            End If
        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then
            Dim DllFiscal As New hasar1
            If casa = 0 Then
                DllFiscal.HASFunciones(0)
            ElseIf casa = 1 Then
                DllFiscal.HASFunciones(1)
            Else
                NDebitogeneral = 0
                NControlft = NDebitogeneral
            End If
        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then
            Dim DllFiscal As New hasar_pa
            If casa = 0 Then
                DllFiscal.HASFunciones(0)
            ElseIf casa = 1 Then
                DllFiscal.HASFunciones(1)
            Else
                NDebitogeneral = 0
                NControlft = NDebitogeneral
            End If
        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then
            Dim DllFiscal As New quorion
            If casa = 0 Then
                DllFiscal.QUO_funciones()
            ElseIf casa = 1 Then
                DllFiscal.QUO_funcionesN()
            Else
                NDebitogeneral = 0
                NControlft = NDebitogeneral
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sends mensajea as a message for three groups of models. The Bixolon group and BMC pass it
    ''' unchanged to their class, while the panama_fiscal name builds a command string here. All
    ''' other names make no call.
    ''' </summary>
    Public Sub SET_AsignarMensaje(ImpresoraGlobal As String, mensajea As String)
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or ImpresoraGlobal = "Impresora Fiscal ACLAS" Or ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Or ImpresoraGlobal = "Impresora Fiscal OKI" Or ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Or ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Or ImpresoraGlobal = "Impresora Fiscal Custom Kube" Or ImpresoraGlobal = "Impresora Fiscal HKA 112" Or ImpresoraGlobal = "Impresora Fiscal HKA 80" Or ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Or ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then
            Dim DllFiscal As New Bixolon
            DllFiscal.BIO_AsignarMensaje(mensajea)
        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
            Dim DllFiscal As New panama_fiscal
            ' Left keeps at most the first 39 characters. A 50-character message is sent as the
            ' "PH92" prefix plus 39 characters, 43 in all, while a 10-character message is sent
            ' whole as 14 characters. Longer text is cut without notice.
            DllFiscal.Pam_BIO_Enviar("PH92" & Left(mensajea, 39))
        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Or ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Or ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            Dim DllFiscal As New BMC
            DllFiscal.BMC_AsignarMensaje(mensajea)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Then

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or ImpresoraGlobal = "Impresora Fiscal Vmax 280" Or ImpresoraGlobal = "Impresora Fiscal Vmax 580" Or ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then

        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then
        End If

    End Sub
#End Region

End Class
