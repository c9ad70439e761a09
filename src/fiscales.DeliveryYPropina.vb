' Routes delivery and tip print requests to a printer-specific driver class, chosen by comparing a
' configured printer name against a fixed list of names. Each matching branch creates a new driver
' object and passes the caller's arguments through unchanged, adding a model-specific integer as
' the last argument. It returns that driver's Boolean result as is. The two functions keep
' parallel branch lists, but several models get a different integer in each list, so editing one
' list does not update the other. No state is kept between calls, and a name outside both lists
' simply yields False.
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

Partial Public Class fiscales


    ''' <summary>
    ''' Sends a delivery print to the driver that matches ImpresorAglobal, passing on its detail
    ''' text, object, total and date. The first branch whose name matches returns at once, so branch
    ''' order only matters if a name were listed twice; currently each name appears once. The
    ''' Boolean result comes straight from the driver method, so its meaning is set by that method.
    ''' </summary>
    Public Function SET_DeliveryPrint(ByVal ImpresorAglobal As String, ByVal detalles As String, ByVal Obji As Object, ByVal Totalapagar As Double, ByVal fechaemite As String) As Boolean


        ' Many unrelated models below, from Bixolon through Dascom DT230, are handled by the same
        ' Bixolon class and BIO_Delivery. Only the trailing integer differs between them: for
        ' example, SRP-270 and SRP-280 get 44, while SRP-350 and SRP-812 get 56.
        If (ImpresorAglobal = "Impresora Fiscal BIXOLON SRP-270") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Delivery(detalles, Obji, Totalapagar, fechaemite, 44)
        End If

        If (ImpresorAglobal = "Impresora Fiscal BIXOLON SRP-280") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Delivery(detalles, Obji, Totalapagar, fechaemite, 44)
        End If

        If (ImpresorAglobal = "Impresora Fiscal BIXOLON SRP-350") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Delivery(detalles, Obji, Totalapagar, fechaemite, 56)
        End If

        If (ImpresorAglobal = "Impresora Fiscal BIXOLON SRP-812") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Delivery(detalles, Obji, Totalapagar, fechaemite, 56)
        End If

        ' Custom Kube, STAR HSP7000 and Dascom DT230 reuse the Bixolon path with the same value as
        ' SRP-350, so they print the same way as that model.
        If (ImpresorAglobal = "Impresora Fiscal Custom Kube") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Delivery(detalles, Obji, Totalapagar, fechaemite, 56)
        End If

        ' The two HKA names share one branch joined with Or. Both comparisons are always
        ' evaluated, which costs nothing here because they are plain string tests.
        If (ImpresorAglobal = "Impresora Fiscal HKA 112" Or ImpresorAglobal = "Impresora Fiscal HKA 80") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Delivery(detalles, Obji, Totalapagar, fechaemite, 61)
        End If

        ' Here Pantum gets 78, while the tip method below gives the same model 70.
        If (ImpresorAglobal = "Impresora Fiscal Pantum 3100DL") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Delivery(detalles, Obji, Totalapagar, fechaemite, 78)
        End If

        If (ImpresorAglobal = "Impresora Fiscal STAR HSP7000") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Delivery(detalles, Obji, Totalapagar, fechaemite, 56)
        End If

        ' ACLAS and ACLAS PP9 are separate exact names with separate values, 32 and 48. A name
        ' with extra spaces or different spelling would match neither branch and would fall
        ' through to False.
        If (ImpresorAglobal = "Impresora Fiscal ACLAS") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Delivery(detalles, Obji, Totalapagar, fechaemite, 32)
        End If

        If (ImpresorAglobal = "Impresora Fiscal ACLAS PP9") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Delivery(detalles, Obji, Totalapagar, fechaemite, 48)
        End If

        ' OKI gets 70 here and 65 in the tip method. Dascom Tally 1125 likewise gets 78 here and
        ' 68 there.
        If (ImpresorAglobal = "Impresora Fiscal OKI") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Delivery(detalles, Obji, Totalapagar, fechaemite, 70)
        End If

        If (ImpresorAglobal = "Impresora Fiscal Dascom Tally 1125") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Delivery(detalles, Obji, Totalapagar, fechaemite, 78)
        End If

        If (ImpresorAglobal = "Impresora Fiscal Dascom DT230") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Delivery(detalles, Obji, Totalapagar, fechaemite, 56)
        End If

        ' This name differs from the earlier "BIXOLON SRP-350" only by a space in place of the
        ' hyphen, yet it goes to panama_fiscal rather than Bixolon. Keep both spellings intact
        ' when renaming printer entries.
        If (ImpresorAglobal = "Impresora Fiscal BIXOLON SRP 350") Then
            Dim pam As New panama_fiscal
            Return pam.Pam_BIO_Delivery(detalles, Obji, Totalapagar, fechaemite, 50)
        End If


        ' The two PNP models share one driver but pass 40 and 80 here, while both pass 40 for
        ' tips.
        If (ImpresorAglobal = "Impresora Fiscal PNP PF 220") Then
            Dim par As New Pnp()
            Return par.EP_Delivery(detalles, Obji, Totalapagar, fechaemite, 40)
        End If

        If (ImpresorAglobal = "Impresora Fiscal PNP PF 300") Then
            Dim par As New Pnp()
            Return par.EP_Delivery(detalles, Obji, Totalapagar, fechaemite, 80)
        End If


        ' Each Epson name selects its own class (Epson_Ve, Epson_Arg, Epson_Chi). All three expose
        ' an EPA_Delivery method and are passed 40.
        If (ImpresorAglobal = "Impresora Fiscal Epson TM-T88IV Fi") Then
            Dim par As New Epson_Ve()
            Return par.EPA_Delivery(detalles, Obji, Totalapagar, fechaemite, 40)
        End If

        If (ImpresorAglobal = "Impresora Fiscal Epson TM-U220AFii ARG") Then
            Dim par As New Epson_Arg()
            Return par.EPA_Delivery(detalles, Obji, Totalapagar, fechaemite, 40)
        End If


        If (ImpresorAglobal = "Impresora Fiscal Epson TM-T88IV CHI") Then
            Dim par As New Epson_Chi()
            Return par.EPA_Delivery(detalles, Obji, Totalapagar, fechaemite, 40)
        End If

        ' BMC Camel passes 44 here but 32 for tips. TH34-EJ passes 56 in both methods.
        If (ImpresorAglobal = "Impresora Fiscal BMC Camel") Then
            Dim cam As New BMC()
            Return cam.BMC_Delivery(detalles, Obji, Totalapagar, fechaemite, 44)
        End If

        If (ImpresorAglobal = "Impresora Fiscal BMC TH34-EJ") Then
            Dim cam As New BMC()
            Return cam.BMC_Delivery(detalles, Obji, Totalapagar, fechaemite, 56)
        End If

        If (ImpresorAglobal = "Impresora Fiscal Bematech MP-20") Then
            Dim bema As New Bematechm()
            Return bema.BM_Delivery(detalles, Obji, Totalapagar, fechaemite, 40)
        End If

        ' MP-2100 and MP-4000 share a branch, and that branch is identical to the MP-20 branch
        ' above, so all three Bematech names behave the same.
        If (ImpresorAglobal = "Impresora Fiscal Bematech MP-2100" Or ImpresorAglobal = "Impresora Fiscal Bematech MP-4000") Then
            Dim bema As New Bematechm()
            Return bema.BM_Delivery(detalles, Obji, Totalapagar, fechaemite, 40)
        End If

        ' All five Vmax names, including the OLD variant, go through one Or condition to
        ' VMAX_Delivery with 40.
        If (ImpresorAglobal = "Impresora Fiscal Vmax 221/222" Or ImpresorAglobal = "Impresora Fiscal Vmax 221/222 OLD" Or ImpresorAglobal = "Impresora Fiscal Vmax 280" Or ImpresorAglobal = "Impresora Fiscal Vmax 580" Or ImpresorAglobal = "Impresora Fiscal Vmax 300") Then
            Dim bema As New VMAX()
            Return bema.VMAX_Delivery(detalles, Obji, Totalapagar, fechaemite, 40)
        End If

        If (ImpresorAglobal = "Impresora Fiscal Hasar") Then
            Dim bema As New hasar1()
            Return bema.HAS_Delivery(detalles, Obji, Totalapagar, fechaemite, 40)
        End If
        ' "Hasar" and "Hasar PA" are matched exactly and separately, sending to hasar1 and
        ' hasar_pa respectively. Both call a method named HAS_Delivery.
        If (ImpresorAglobal = "Impresora Fiscal Hasar PA") Then
            Dim bema As New hasar_pa()
            Return bema.HAS_Delivery(detalles, Obji, Totalapagar, fechaemite, 40)
        End If

        ' Quorion passes 38 here and 40 in the tip method.
        If (ImpresorAglobal = "Impresora Fiscal Quorion MF") Then
            Dim bema As New quorion()
            Return bema.QUO_Delivery(detalles, Obji, Totalapagar, fechaemite, 38)
        End If

        ' Reached only when no name matched. No driver is created and nothing is printed, so the
        ' caller sees the same False it would get from a failed print.
        Return False
    End Function


    ''' <summary>
    ''' Sends a tip print (nmeson, Totalpropina, fechaemite and ndoc) to the driver for
    ''' ImpresorAglobal. It uses the same name list and the same first-match early return as
    ''' SET_DeliveryPrint, and passes back the driver's Boolean result unchanged.
    ''' </summary>
    Public Function SET_PropinaPrint(ByVal ImpresorAglobal As String, ByVal nmeson As String, ByVal Totalpropina As Double, ByVal fechaemite As String, ByVal ndoc As String) As Boolean


        If (ImpresorAglobal = "Impresora Fiscal BIXOLON SRP-270") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Propina(nmeson, Totalpropina, fechaemite, ndoc, 44)
        End If

        If (ImpresorAglobal = "Impresora Fiscal BIXOLON SRP-280") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Propina(nmeson, Totalpropina, fechaemite, ndoc, 44)
        End If

        ' The grouping matches the delivery method: SRP-270 and SRP-280 get 44, while SRP-350,
        ' SRP-812, Custom Kube, STAR and Dascom DT230 get 56, all via BIO_Propina.
        If (ImpresorAglobal = "Impresora Fiscal BIXOLON SRP-350") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Propina(nmeson, Totalpropina, fechaemite, ndoc, 56)
        End If

        If (ImpresorAglobal = "Impresora Fiscal BIXOLON SRP-812") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Propina(nmeson, Totalpropina, fechaemite, ndoc, 56)
        End If

        If (ImpresorAglobal = "Impresora Fiscal Custom Kube") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Propina(nmeson, Totalpropina, fechaemite, ndoc, 56)
        End If

        ' HKA gets 60 here against 61 for delivery, so the two lists must be edited separately.
        If (ImpresorAglobal = "Impresora Fiscal HKA 112" Or ImpresorAglobal = "Impresora Fiscal HKA 80") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Propina(nmeson, Totalpropina, fechaemite, ndoc, 60)
        End If

        If (ImpresorAglobal = "Impresora Fiscal Pantum 3100DL") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Propina(nmeson, Totalpropina, fechaemite, ndoc, 70)
        End If

        If (ImpresorAglobal = "Impresora Fiscal STAR HSP7000") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Propina(nmeson, Totalpropina, fechaemite, ndoc, 56)
        End If

        If (ImpresorAglobal = "Impresora Fiscal ACLAS") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Propina(nmeson, Totalpropina, fechaemite, ndoc, 32)
        End If

        If (ImpresorAglobal = "Impresora Fiscal ACLAS PP9") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Propina(nmeson, Totalpropina, fechaemite, ndoc, 48)
        End If

        ' OKI gets 65 here, against 70 in the delivery method.
        If (ImpresorAglobal = "Impresora Fiscal OKI") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Propina(nmeson, Totalpropina, fechaemite, ndoc, 65)
        End If

        If (ImpresorAglobal = "Impresora Fiscal Dascom Tally 1125") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Propina(nmeson, Totalpropina, fechaemite, ndoc, 68)
        End If

        If (ImpresorAglobal = "Impresora Fiscal Dascom DT230") Then
            Dim bio As New Bixolon()
            Return bio.BIO_Propina(nmeson, Totalpropina, fechaemite, ndoc, 56)
        End If

        ' As in the delivery method, the hyphen-less "SRP 350" name routes to panama_fiscal. For
        ' tips it passes 44 rather than 50.
        If (ImpresorAglobal = "Impresora Fiscal BIXOLON SRP 350") Then
            Dim pam As New panama_fiscal
            Return pam.Pam_BIO_Propina(nmeson, Totalpropina, fechaemite, ndoc, 44)
        End If


        ' PF 220 and PF 300 both pass 40 here, even though the delivery method gives PF 300 80.
        If (ImpresorAglobal = "Impresora Fiscal PNP PF 220") Then
            Dim par As New Pnp()
            Return par.EP_Propina(nmeson, Totalpropina, fechaemite, ndoc, 40)
        End If

        ' Not merged with the PF 220 branch, so the two values can diverge later without
        ' restructuring.
        If (ImpresorAglobal = "Impresora Fiscal PNP PF 300") Then
            Dim par As New Pnp()
            Return par.EP_Propina(nmeson, Totalpropina, fechaemite, ndoc, 40)
        End If

        If (ImpresorAglobal = "Impresora Fiscal Epson TM-T88IV Fi") Then
            Dim par As New Epson_Ve()
            Return par.EPA_Propina(nmeson, Totalpropina, fechaemite, ndoc, 40)
        End If

        If (ImpresorAglobal = "Impresora Fiscal Epson TM-U220AFii ARG") Then
            Dim par As New Epson_Arg()
            Return par.EPA_Propina(nmeson, Totalpropina, fechaemite, ndoc, 40)
        End If


        If (ImpresorAglobal = "Impresora Fiscal Epson TM-T88IV CHI") Then
            Dim par As New Epson_Chi()
            Return par.EPA_Propina(nmeson, Totalpropina, fechaemite, ndoc, 40)
        End If

        ' BMC Camel uses 32 for tips, against 44 for delivery.
        If (ImpresorAglobal = "Impresora Fiscal BMC Camel") Then
            Dim cam As New BMC()
            Return cam.BMC_Propina(nmeson, Totalpropina, fechaemite, ndoc, 32)
        End If

        If (ImpresorAglobal = "Impresora Fiscal BMC TH34-EJ") Then
            Dim cam As New BMC()
            Return cam.BMC_Propina(nmeson, Totalpropina, fechaemite, ndoc, 56)
        End If

        If (ImpresorAglobal = "Impresora Fiscal Bematech MP-20") Then
            Dim bema As New Bematechm()
            Return bema.BM_Propina(nmeson, Totalpropina, fechaemite, ndoc, 40)
        End If

        If (ImpresorAglobal = "Impresora Fiscal Bematech MP-2100" Or ImpresorAglobal = "Impresora Fiscal Bematech MP-4000") Then
            Dim bema As New Bematechm()
            Return bema.BM_Propina(nmeson, Totalpropina, fechaemite, ndoc, 40)
        End If

        If (ImpresorAglobal = "Impresora Fiscal Vmax 221/222" Or ImpresorAglobal = "Impresora Fiscal Vmax 221/222 OLD" Or ImpresorAglobal = "Impresora Fiscal Vmax 280" Or ImpresorAglobal = "Impresora Fiscal Vmax 580" Or ImpresorAglobal = "Impresora Fiscal Vmax 300") Then
            Dim bema As New VMAX()
            Return bema.VMAX_Propina(nmeson, Totalpropina, fechaemite, ndoc, 40)
        End If

        If (ImpresorAglobal = "Impresora Fiscal Hasar") Then
            Dim bema As New hasar1()
            Return bema.HAS_Propina(nmeson, Totalpropina, fechaemite, ndoc, 40)
        End If
        If (ImpresorAglobal = "Impresora Fiscal Hasar PA") Then
            Dim bema As New hasar_pa()
            Return bema.HAS_Propina(nmeson, Totalpropina, fechaemite, ndoc, 40)
        End If

        ' Quorion uses 40 for tips, against 38 for delivery.
        If (ImpresorAglobal = "Impresora Fiscal Quorion MF") Then
            Dim bema As New quorion()
            Return bema.QUO_Propina(nmeson, Totalpropina, fechaemite, ndoc, 40)
        End If

        ' An unknown or empty printer name ends here with False, and no driver is ever
        ' constructed.
        Return False
    End Function

End Class
