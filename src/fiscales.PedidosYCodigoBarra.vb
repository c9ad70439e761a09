' Sends an order to the fiscal printer driver that matches a printer name and trims barcodes
' before they go to the printer. Both methods compare the name text against fixed model strings
' and take the first branch that matches. Set_Pedidos builds a driver object (Bixolon,
' panama_fiscal, Pnp, the Epson classes, BMC, VMAX or quorion), forwards the order number, texts
' and totals to it, and returns the driver's Boolean result. Get_RemoverCBar returns the barcode
' unchanged, or with its last character dropped for some models, depending on its length and on
' the SItipCodBar setting.
Partial Public Class fiscales
    Friend Function Set_Pedidos(ImpresoraGlobal As String, npedido As String, Obji As Object, n2 As String, n3 As String, _
                                  n4 As String, n5 As String, _
                                n6 As String, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, SubTotal As Double, _
                                TotalDoc As Double, b1 As Double, b2 As Double, b3 As Double, be As Double, i1 As Double, i2 As Double, i3 As Double) As Boolean

        ' Names must match these strings exactly, and only the first matching branch runs. A name
        ' that matches no branch leaves the function result at its Boolean default, False, so the
        ' caller sees a failed order.
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Then
            Dim Bixi As New Bixolon
            ' The Bixolon-style drivers receive every total, discount, surcharge, base and tax
            ' amount. They also take a trailing integer that changes by model: 42 here, 56 for
            ' SRP-350/812, Custom Kube, STAR and Dascom DT230, and 61, 78, 35, 48 and 80 for the
            ' other groups.
            Set_Pedidos = Bixi.BIO_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, _
                                  SubTotal, _
                                                TotalDoc, b1, b2, b3, be, i1, i2, i3, 42)
        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or ImpresoraGlobal = "Impresora Fiscal Custom Kube" Then
            Dim Bixi As New Bixolon
            Set_Pedidos = Bixi.BIO_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, _
                                  SubTotal, _
                                                 TotalDoc, b1, b2, b3, be, i1, i2, i3, 56)
        ElseIf ImpresoraGlobal = "Impresora Fiscal HKA 112" Or ImpresoraGlobal = "Impresora Fiscal HKA 80" Then
            Dim Bixi As New Bixolon
            Set_Pedidos = Bixi.BIO_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, _
                                  SubTotal, _
                                                 TotalDoc, b1, b2, b3, be, i1, i2, i3, 61)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Then
            Dim Bixi As New Bixolon
            Set_Pedidos = Bixi.BIO_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, _
                                  SubTotal, _
                                                 TotalDoc, b1, b2, b3, be, i1, i2, i3, 78)
        ElseIf ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then
            Dim Bixi As New Bixolon
            Set_Pedidos = Bixi.BIO_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, _
                                  SubTotal, _
                                                TotalDoc, b1, b2, b3, be, i1, i2, i3, 56)
        ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS" Then
            Dim Bixi As New Bixolon
            Set_Pedidos = Bixi.BIO_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, _
                                  SubTotal, _
                                                TotalDoc, b1, b2, b3, be, i1, i2, i3, 35)
        ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Then
            Dim Bixi As New Bixolon
            Set_Pedidos = Bixi.BIO_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, _
                                  SubTotal, _
                                                TotalDoc, b1, b2, b3, be, i1, i2, i3, 48)
        ElseIf ImpresoraGlobal = "Impresora Fiscal OKI" Or ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Then
            Dim Bixi As New Bixolon
            Set_Pedidos = Bixi.BIO_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, _
                                  SubTotal, _
                                                TotalDoc, b1, b2, b3, be, i1, i2, i3, 80)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Then
            Dim Bixi As New Bixolon
            Set_Pedidos = Bixi.BIO_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, _
                                  SubTotal, _
                                                TotalDoc, b1, b2, b3, be, i1, i2, i3, 56)
        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
            ' "BIXOLON SRP 350" with a space goes to panama_fiscal. "BIXOLON SRP-350" with a
            ' hyphen goes to Bixolon above, so the two spellings reach different drivers.
            Dim Bixi As New panama_fiscal
            Set_Pedidos = Bixi.Pam_BIO_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, _
                                  SubTotal, _
                                                TotalDoc, b1, b2, b3, be, i1, i2, i3, 56)

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Then
            ' The PNP, Epson, VMAX and Quorion drivers receive only the order number, Tot_Desc and
            ' n2 to n6. Obji, the other totals and the tax amounts are dropped for these models.
            Dim Pnp As New Pnp
            Set_Pedidos = Pnp.EP_Pedidos(npedido, Tot_Desc, n2, n3, n4, n5, n6, 38)
        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then
            Dim Pnp As New Pnp
            Set_Pedidos = Pnp.EP_Pedidos(npedido, Tot_Desc, n2, n3, n4, n5, n6, 78)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
            Dim Epsoni As New Epson_Ve
            ' Each Epson country variant uses its own class with the same EPA_Pedidos signature
            ' and no trailing integer.
            Set_Pedidos = Epsoni.EPA_Pedidos(npedido, Tot_Desc, n2, n3, n4, n5, n6)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then
            Dim Epsoni As New Epson_Arg
            Set_Pedidos = Epsoni.EPA_Pedidos(npedido, Tot_Desc, n2, n3, n4, n5, n6)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then
            Dim Epsoni As New Epson_Chi
            Set_Pedidos = Epsoni.EPA_Pedidos(npedido, Tot_Desc, n2, n3, n4, n5, n6)
        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Then
            Dim BMCi As New BMC
            Set_Pedidos = BMCi.BMC_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, _
                                  SubTotal, _
                                                TotalDoc, b1, b2, b3, be, i1, i2, i3, 32)
        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            Dim BMCi As New BMC
            Set_Pedidos = BMCi.BMC_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, _
                                  SubTotal, _
                                                TotalDoc, b1, b2, b3, be, i1, i2, i3, 40)


        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Then
            ' The Bematech models report success without calling any driver, so nothing is sent
            ' for them.
            Set_Pedidos = True
        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then
            Set_Pedidos = True
        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or ImpresoraGlobal = "Impresora Fiscal Vmax 280" Then
            Dim Vmaxi As New VMAX
            Set_Pedidos = Vmaxi.VMAX_Pedidos(npedido, Tot_Desc, n2, n3, n4, n5, n6, 40)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 580" Then
            Dim Vmaxi As New VMAX
            Set_Pedidos = Vmaxi.VMAX_Pedidos(npedido, Tot_Desc, n2, n3, n4, n5, n6, 48)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
            Dim Vmaxi As New VMAX
            Set_Pedidos = Vmaxi.VMAX_Pedidos(npedido, Tot_Desc, n2, n3, n4, n5, n6, 80)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then
            Dim Hasari As New hasar1
            ' Both Hasar branches create a driver object but only set the result to True, so no
            ' order method is called.
            Set_Pedidos = True
        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then
            Dim Hasari As New hasar_pa
            Set_Pedidos = True
        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then
            Dim Quori As New quorion
            Set_Pedidos = Quori.QUO_Pedidos(npedido, Tot_Desc, n2, n3, n4, n5, n6)
        End If
    End Function

    ''' <summary>
    ''' Returns the barcode to print for the given printer. It drops the final character only in the
    ''' branches that test the length, and otherwise returns nlen as given. A Nothing nlen reaches
    ''' nlen.Length in the length-testing branches and raises an exception there. The other branches
    ''' return it unchanged.
    ''' </summary>
    Public Function Get_RemoverCBar(ImpresoraGlobal As String, nlen As String) As String
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Or _
        ImpresoraGlobal = "Impresora Fiscal OKI" Or ImpresoraGlobal = "Impresora Fiscal ACLAS" Then

            Get_RemoverCBar = nlen

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or _
      ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Or _
        ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Or _
          ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Or ImpresoraGlobal = "Impresora Fiscal Custom Kube" Or ImpresoraGlobal = "Impresora Fiscal HKA 112" _
          Or ImpresoraGlobal = "Impresora Fiscal HKA 80" Or ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Or ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then
            ' Trimming needs both conditions: more than 11 characters and SItipCodBar equal to 0.
            ' VB's And evaluates both sides. For example, a 13-character code becomes 12
            ' characters and a 12-character code becomes 11. An 11-character code, or any code
            ' when SItipCodBar is not 0, passes through unchanged.
            If nlen.Length > 11 And SItipCodBar = 0 Then
                Get_RemoverCBar = Left(nlen, nlen.Length - 1)
            Else
                Get_RemoverCBar = nlen
            End If

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
            ' The panama_fiscal model (spelled with a space) uses the same length and SItipCodBar
            ' rule as the Bixolon group above.
            If nlen.Length > 11 And SItipCodBar = 0 Then
                Get_RemoverCBar = Left(nlen, nlen.Length - 1)
            Else
                Get_RemoverCBar = nlen
            End If

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Then
            Get_RemoverCBar = nlen

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then
            Get_RemoverCBar = nlen
        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
            Get_RemoverCBar = nlen
        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then
            Get_RemoverCBar = nlen
        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then
            Get_RemoverCBar = nlen
        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Then
            Get_RemoverCBar = nlen
        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            Get_RemoverCBar = nlen

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" _
        Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then
            Get_RemoverCBar = nlen

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or ImpresoraGlobal = "Impresora Fiscal Vmax 280" Or ImpresoraGlobal = "Impresora Fiscal Vmax 580" Or ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
            Get_RemoverCBar = nlen
        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then
            Get_RemoverCBar = nlen
        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then
            Get_RemoverCBar = nlen
        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then
            ' Quorion checks only the length, so a 12-character code always loses its last
            ' character whatever SItipCodBar holds.
            If nlen.Length > 11 Then
                Get_RemoverCBar = Left(nlen, nlen.Length - 1)
            Else
                Get_RemoverCBar = nlen
            End If
        Else
            ' Printers not listed here get the barcode back unchanged. This differs from
            ' Set_Pedidos, where an unknown name produces False.
            Get_RemoverCBar = nlen
        End If
    End Function

End Class
