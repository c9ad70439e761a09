' Routes fiscal printer operations to a driver class chosen by the configured printer name:
' rewriting the receipt header and footer lines, printing and endorsing a cheque on the slip
' station, and reading a cheque through the magnetic reader. A per-model table of amount limits is
' also kept here. Each public function takes the printer name as its first argument and compares
' it against literal model names. A matching model gets a fresh driver instance (Bixolon,
' panama_fiscal, BMC or VMAX), and that driver's result is returned unchanged. No state is kept
' between calls, so the functions can be called in any order.
Imports System.Data.SqlClient
Imports TfhkaNet.IF.VE
Imports System.Drawing.Printing
Imports System.Math


Partial Public Class fiscales

#Region "Funciones de Escritura"

    ''' <summary>
    ''' Passes the eight header lines t1..t8 unchanged to the driver for the matched model and
    ''' returns its Boolean result. Models that have a branch but no driver call return False, so
    ''' callers can tell that nothing was written. A name matching no branch reaches the empty Else
    ''' and leaves the function without a Return, which in Visual Basic yields the Boolean default,
    ''' False.
    ''' </summary>
    Public Function SET_CambiarEncabezados(ByVal ImpresoraGlobal As String, ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String, ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String) As Boolean


        ' Every model in this list shares the Bixolon driver. Matching is on the exact full
        ' string, so a new model sharing this driver must be added here and in the footer
        ' function's identical list.
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or
           ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Or
           ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or
           ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or
           ImpresoraGlobal = "Impresora Fiscal ACLAS" Or
           ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Or
           ImpresoraGlobal = "Impresora Fiscal OKI" Or
           ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Or
           ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Or
           ImpresoraGlobal = "Impresora Fiscal Custom Kube" Or
           ImpresoraGlobal = "Impresora Fiscal HKA 112" Or
           ImpresoraGlobal = "Impresora Fiscal HKA 80" Or
           ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Or
           ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then

            Dim fis As New Bixolon
            Return fis.BIO_CambiarEncabezados(t1, t2, t3, t4, t5, t6, t7, t8)

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
            ' "BIXOLON SRP 350" without the hyphen is a separate name from "BIXOLON SRP-350" above
            ' and is sent to panama_fiscal, so the exact spelling decides the driver.
            Dim fis As New panama_fiscal
            Return fis.Pam_BIO_CambiarEncabezados(t1, t2, t3, t4, t5, t6, t7, t8)

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Or
               ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then

            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then

            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then

            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then

            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Then
            ' Both BMC models use the same driver call; only the model name differs.
            Dim bmc As New BMC
            Return bmc.BMC_CambiarEncabezados(t1, t2, t3, t4, t5, t6, t7, t8)

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            Dim bmc As New BMC
            Return bmc.BMC_CambiarEncabezados(t1, t2, t3, t4, t5, t6, t7, t8)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Then

            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or
               ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then

            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or
               ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or
               ImpresoraGlobal = "Impresora Fiscal Vmax 280" Then

            Dim fis As New VMAX
            ' The trailing argument is the only thing that varies between the VMAX branches: 40
            ' for 221/222, 221/222 OLD and 280, 48 for 580, and 80 for 300.
            Return fis.VMAX_CambiarEncabezados(t1, t2, t3, t4, t5, t6, t7, t8, 40)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 580" Then

            Dim fis As New VMAX
            Return fis.VMAX_CambiarEncabezados(t1, t2, t3, t4, t5, t6, t7, t8, 48)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then

            Dim fis As New VMAX
            Return fis.VMAX_CambiarEncabezados(t1, t2, t3, t4, t5, t6, t7, t8, 80)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then

            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then

            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then

            Return False

        Else

        End If

    End Function
    ''' <summary>
    ''' Mirrors SET_CambiarEncabezados branch for branch but calls each driver's footer method. The
    ''' two model lists and the VMAX trailing values (40, 48, 80) must be kept in step. An unmatched
    ''' name again falls off the end and returns False.
    ''' </summary>
    Public Function SET_CambiarPiePagna(ByVal ImpresoraGlobal As String, ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String, ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String) As Boolean


        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or
           ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Or
           ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or
           ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or
           ImpresoraGlobal = "Impresora Fiscal ACLAS" Or
           ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Or
           ImpresoraGlobal = "Impresora Fiscal OKI" Or
           ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Or
           ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Or
           ImpresoraGlobal = "Impresora Fiscal Custom Kube" Or
           ImpresoraGlobal = "Impresora Fiscal HKA 112" Or
           ImpresoraGlobal = "Impresora Fiscal HKA 80" Or
           ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Or
           ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then

            Dim fis As New Bixolon
            Return fis.BIO_CambiarPiedePagina(t1, t2, t3, t4, t5, t6, t7, t8)

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
            Dim fis As New panama_fiscal
            ' As with headers, the unhyphenated "SRP 350" name goes to panama_fiscal rather than
            ' Bixolon.
            Return fis.Pam_BIO_CambiarPiedePagina(t1, t2, t3, t4, t5, t6, t7, t8)

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Or
               ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then

            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then

            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then

            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then

            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Then
            Dim bmc As New BMC
            Return bmc.BMC_CambiarPiedePagina(t1, t2, t3, t4, t5, t6, t7, t8)

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            Dim bmc As New BMC
            Return bmc.BMC_CambiarPiedePagina(t1, t2, t3, t4, t5, t6, t7, t8)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Then

            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or
               ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then

            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or
               ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or
               ImpresoraGlobal = "Impresora Fiscal Vmax 280" Then

            Dim fis As New VMAX
            ' Same per-model trailing value as the header branch for these VMAX models.
            Return fis.VMAX_CambiarPiedePagina(t1, t2, t3, t4, t5, t6, t7, t8, 40)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 580" Then

            Dim fis As New VMAX
            Return fis.VMAX_CambiarPiedePagina(t1, t2, t3, t4, t5, t6, t7, t8, 48)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then

            Dim fis As New VMAX
            Return fis.VMAX_CambiarPiedePagina(t1, t2, t3, t4, t5, t6, t7, t8, 80)

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then

            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then

            Return False

        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then

            Return False

        Else

        End If


    End Function


    ''' <summary>
    ''' Only the STAR HSP7000 is handled; the amount, customer text and date string are forwarded as
    ''' given to the Bixolon slip routine. For any other name a modal message box blocks until the
    ''' user confirms, then False is returned. UI code calling this should expect that dialog.
    ''' </summary>
    Public Function Set_Cheques1(ByVal ImpresoraGlobal As String, ByVal etotalcheque As Double, ByVal ecliente As String, ByVal lafecha As String) As Boolean

        If ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then

            Dim fis As New Bixolon

            Return fis.BIO_ChequeSlip(etotalcheque, ecliente, lafecha)

        Else
            MsgBox("¡Impresora No compatible con Slip de Cheques", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Cheques y Endoso")
            Return False
        End If


    End Function
    ''' <summary>
    ''' Sends the nine endorsement lines f1..f9, in order, to the Bixolon slip routine on the STAR
    ''' HSP7000. Other models get the same blocking warning and False.
    ''' </summary>
    Public Function Set_ChequesEndoso(ByVal ImpresoraGlobal As String, f1 As String, f2 As String, f3 As String, f4 As String, f5 As String, f6 As String, f7 As String, f8 As String, f9 As String) As Boolean

        If ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then

            Dim fis As New Bixolon

            Return fis.BIO_ChequeEndosoSlip(f1, f2, f3, f4, f5, f6, f7, f8, f9)

        Else
            MsgBox("¡Impresora No compatible con Slip de Cheques", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Cheques y Endoso")
            Return False
        End If


    End Function
    ''' <summary>
    ''' Returns whatever text the Bixolon driver reads from the STAR HSP7000's magnetic reader. Any
    ''' other model shows a blocking warning and returns an empty string, so callers should treat ""
    ''' as no data read.
    ''' </summary>
    Public Function Set_ChequesRead(ByVal ImpresoraGlobal As String) As String

        If ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then

            Dim fis As New Bixolon

            Return fis.BIO_ChequeRead()

        Else
            MsgBox("¡Impresora No compatible con Lector Magnetico", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Lectura de Cheques")
            Return ""
        End If


    End Function
#End Region

    ''' <summary>
    ''' Checks an amount against per-model limits, with iluv choosing the mode. With 0, MontoMax is
    ''' compared to max_den10, and with 1 it is compared to max_den8; both modes return 1 when the
    ''' limit is exceeded and 0 otherwise. Any other iluv returns max_den8 itself and ignores
    ''' MontoMax. For example, with ACLAS and MontoMax 500000, iluv 0 gives 1 (500000 &gt;
    ''' 199999.99), iluv 1 gives 0 (500000 ≤ 999999.99) and iluv 2 gives 999999.99. The result is a
    ''' Double, so flags come back as 1.0 or 0.0.
    ''' </summary>
    Function GET_Restricci_Money(ByVal ImpresoraGlobal As String, MontoMax As Double, ByVal iluv As Integer) As Double


        ' Both limits start at the Double default of 0. A name that matches no branch, such as
        ' "Impresora Fiscal BIXOLON SRP 350", "Epson TM-U220AFii ARG", "Epson TM-T88IV CHI" or
        ' "Hasar PA", keeps 0. Such a name flags any positive amount as exceeding the limit and
        ' returns 0 in limit mode.
        Dim max_den8 As Double

        Dim max_den10 As Double

        ' Most models use one value for both limits. ACLAS, BMC TH34-EJ, the Bematech, Vmax, Hasar
        ' and Quorion models set a higher max_den8 than max_den10. BMC Camel uses 199999.99 for
        ' both.
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Then
            max_den10 = 99999999.99
            max_den8 = 99999999.99

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Then
            max_den10 = 99999999.99
            max_den8 = 99999999.99


        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Then
            max_den10 = 999999999.99
            max_den8 = 999999999.99


        ElseIf ImpresoraGlobal = "Impresora Fiscal Custom Kube" Then
            max_den10 = 99999999.99
            max_den8 = 99999999.99


        ElseIf ImpresoraGlobal = "Impresora Fiscal HKA 112" Then
            max_den10 = 99999999.99
            max_den8 = 99999999.99

        ElseIf ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then
            max_den10 = 99999999.99
            max_den8 = 99999999.99

        ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS" Then
            ' The lowest limits in the table belong to the ACLAS model. With a lower max_den10
            ' (199999.99) than max_den8 (999999.99), the same amount can pass in mode 1 but fail
            ' in mode 0.
            max_den10 = 199999.99
            max_den8 = 999999.99

        ElseIf ImpresoraGlobal = "Impresora Fiscal OKI" Then
            max_den10 = 9999999.99
            max_den8 = 9999999.99

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Then
            max_den10 = 999999999.99
            max_den8 = 999999999.99

        ElseIf ImpresoraGlobal = "Impresora Fiscal HKA 80" Then
            max_den10 = 999999999.99
            max_den8 = 999999999.99

        ElseIf ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Then
            max_den10 = 999999999.99
            max_den8 = 999999999.99

        ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Then
            max_den10 = 999999999.99
            max_den8 = 999999999.99

        ElseIf ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Then
            max_den10 = 999999999.99
            max_den8 = 999999999.99

        ElseIf ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Then
            max_den10 = 999999999.99
            max_den8 = 999999999.99

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Then
            ' Both PNP models have the highest limits in the table, ten integer digits plus cents.
            max_den10 = 9999999999.99
            max_den8 = 9999999999.99

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then
            max_den10 = 9999999999.99
            max_den8 = 9999999999.99

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
            max_den10 = 999999999.99
            max_den8 = 999999999.99

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Then
            max_den10 = 199999.99
            max_den8 = 199999.99

            ' BMC TH34-EJ.                                                  
        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            max_den10 = 99999999.99
            max_den8 = 999999999.99

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Then
            max_den10 = 99999999.99
            max_den8 = 999999999.99

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or
               ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then
            max_den10 = 99999999.99
            max_den8 = 999999999.99

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or
               ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or
               ImpresoraGlobal = "Impresora Fiscal Vmax 280" Then
            max_den10 = 99999999.99
            max_den8 = 999999999.99

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 580" Then
            max_den10 = 99999999.99
            max_den8 = 999999999.99

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
            max_den10 = 99999999.99
            max_den8 = 999999999.99

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then
            max_den10 = 99999999.99
            max_den8 = 999999999.99

        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then
            max_den10 = 99999999.99
            max_den8 = 999999999.99

        End If
        ' The comparisons are strict, so an amount equal to the limit returns 0. For example,
        ' 99999999.99 on the SRP-270 is not flagged.
        If iluv = 0 Then
            If MontoMax > max_den10 Then
                Return 1
            Else
                Return 0
            End If
        ElseIf iluv = 1 Then
            If MontoMax > max_den8 Then
                Return 1
            Else
                Return 0
            End If
        Else
            ' This branch runs for any iluv other than 0 or 1, including negative values, and
            ' always reports max_den8, never max_den10.
            Return max_den8
        End If

    End Function

End Class
