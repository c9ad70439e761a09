''' <summary>
''' Lists that the program reads by country: the countries with their formats, the documents and
''' fiscal printers that each one uses, the payment media, the taxpayer, identity and legal-person
''' kinds of a customer, and the merchant providers of the card terminal. Every list is kept here
''' once; the STR functions turn a stored code into its text and the INT functions turn the text
''' back into the code that is stored.
''' </summary>
Public Class Prod_listados

    ''' <summary>
    ''' One record per country, "|"-separated: 0 code (ISO 3166 numeric, the MyCodeCountry that the
    ''' code compares), 1 name of the fiscal id, 2 name of the tax, 3 name of the other tax, 4 general
    ''' rate, 5 reduced rate, 6 currency sign, 7 currency code, 8 document, 9 customer caption,
    ''' 10 tax base caption, 11 date format, 12 number format, 13 "0" for a decimal comma and "1" for a
    ''' decimal point (eDec),
    ''' 14 waiter, 15 ISO alpha-2, 16 ISO alpha-3, 17 country name as hcountry keeps it.
    ''' </summary>
    Private Shared ReadOnly Paises() As String = {
        "862|RIF|IVA|I.A.B.R|16|8|Bs.|VES|FACTURA|CLIENTE|BASE IMP.|dd/MM/yyyy|1500,15|0|Mesonero|VE|VEN|REPÚBLICA BOLIVARIANA DE VENEZUELA",
        "170|NIT|IVA|IMPOCONSUMO|19|5|$|COP|FACTURA DE VENTA|CLIENTE|BASE|dd/MM/yyyy|1500,15|0|Mesero|CO|COL|COLOMBIA",
        "32|CUIT|IVA|IMP. INTERNOS|21|10,5|$|ARS|FACTURA|CLIENTE|NETO GRAVADO|dd/MM/yyyy|1500,15|0|Mozo|AR|ARG|ARGENTINA",
        "214|RNC|ITBIS|ISC|18|16|RD$|DOP|FACTURA|CLIENTE|BASE|dd/MM/yyyy|1500.15|1|Camarero|DO|DOM|REPÚBLICA DOMINICANA",
        "591|RUC|ITBMS|ISC|7|10|B/.|PAB|FACTURA|CLIENTE|BASE|dd/MM/yyyy|1500.15|1|Salonero|PA|PAN|PANAMÁ",
        "152|RUT|IVA|ILA|19||$|CLP|FACTURA|CLIENTE|NETO|dd/MM/yyyy|1500,15|0|Garzón|CL|CHL|CHILE"}

    ''' <summary>
    ''' The modes of output that FCTMake and StarInvoiceService handle in every country.
    ''' </summary>
    Private Shared ReadOnly ImpresionesComunes() As String = {
        "Forma Libre Estandar", "Ticket Extendido", "Ticket Extendido SF 40 Car", "Ticket Extendido SF 30 Car",
        "Documento Virtual en PDF", "Documento Virtual en XML"}

    ''' <summary>
    ''' Fiscal models that fiscales.Set_IniciaPF starts, "model|countries". A model is listed for the
    ''' countries whose printer code it carries: the TfhkaNet VE family, PNP, BMC, Bematech, Vmax,
    ''' Hasar and Quorion print the RIF; those with an Impoconsumo line (MyCodeCountry 170) serve
    ''' Colombia too; the ARG, CHI and PA drivers serve their own country.
    ''' </summary>
    Private Shared ReadOnly ImpresorasFiscales() As String = {
        "Impresora Fiscal BIXOLON SRP-270|862,170", "Impresora Fiscal BIXOLON SRP-280|862,170",
        "Impresora Fiscal BIXOLON SRP-350|862,170", "Impresora Fiscal BIXOLON SRP-812|862,170",
        "Impresora Fiscal ACLAS|862,170", "Impresora Fiscal ACLAS PP9|862,170", "Impresora Fiscal OKI|862,170",
        "Impresora Fiscal Dascom Tally 1125|862,170", "Impresora Fiscal Dascom DT230|862,170",
        "Impresora Fiscal Custom Kube|862,170", "Impresora Fiscal HKA 112|862,170", "Impresora Fiscal HKA 80|862,170",
        "Impresora Fiscal Pantum 3100DL|862,170", "Impresora Fiscal STAR HSP7000|862,170",
        "Impresora Fiscal PNP PF 220|862,170", "Impresora Fiscal PNP PF 300|862,170",
        "Impresora Fiscal Epson TM-T88IV Fi|862",
        "Impresora Fiscal BMC Camel|862", "Impresora Fiscal BMC TH34-EJ|862",
        "Impresora Fiscal Bematech MP-20|862,170", "Impresora Fiscal Bematech MP-2100|862,170", "Impresora Fiscal Bematech MP-4000|862,170",
        "Impresora Fiscal Vmax 221/222|862,170", "Impresora Fiscal Vmax 221/222 OLD|862,170", "Impresora Fiscal Vmax 280|862,170",
        "Impresora Fiscal Vmax 580|862,170", "Impresora Fiscal Vmax 300|862,170",
        "Impresora Fiscal Hasar|862,170,32", "Impresora Fiscal Quorion MF|862,170",
        "Impresora Fiscal Epson TM-U220AFii ARG|32",
        "Impresora Fiscal Epson TM-T88IV CHI|152",
        "Impresora Fiscal BIXOLON SRP 350|591", "Impresora Fiscal Hasar PA|591"}

    ''' <summary>
    ''' Merchant providers by the protocol number that MchSePotocols routes: 1 InstaPago, 2 Vpos.
    ''' </summary>
    Private Shared ReadOnly Merchants() As String = {"No Determinado", "InstaPago", "Vpos"}

    Private Shared ReadOnly Juridicos() As String = {"Persona Natural", "Persona Jurídica"}

#Region "Paises"
    ''' <summary>
    ''' Fills a ComboBox with the country names; the name is what setup keeps in hcountry.
    ''' </summary>
    Public Sub Country_list_integred(ByVal oblo As Object)
        Dim lCb As ComboBox = DirectCast(oblo, ComboBox)
        lCb.Items.Clear()
        For Each p As String In Paises
            lCb.Items.Add(Split(p, "|")(17))
        Next
    End Sub

    ''' <summary>
    ''' The record of a country found by its name, ignoring case. An unknown name gives a record of
    ''' empty fields, so that the callers can index it and read code 0.
    ''' </summary>
    Public Function Dev_Data_Integrated_Country(ByVal pais As String) As String
        For Each p As String In Paises
            If Split(p, "|")(17).ToUpper = Trim(pais).ToUpper Then Return p
        Next
        Return New String("|"c, 17)
    End Function

    ''' <summary>
    ''' The record of a country found by its code, or "" when no country has it.
    ''' </summary>
    Public Function Dev_Data_Country_Code(ByVal codigo As Integer) As String
        For Each p As String In Paises
            If Val(Split(p, "|")(0)) = codigo Then Return p
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Fills cmb with the documents that can be issued in the country: the common modes, the
    ''' digital invoice in Colombia and the fiscal printers of the country.
    ''' </summary>
    Public Sub Dev_printer_integred(ByVal cmb As Object, ByVal idpais As Double)
        Dim lCb As ComboBox = DirectCast(cmb, ComboBox)
        lCb.Items.Clear()
        For Each m As String In ImpresionesComunes
            lCb.Items.Add(m)
        Next
        If idpais = 170 Then lCb.Items.Add("Factura Digital Dfacture")
        For Each f As String In ImpresorasFiscales
            Dim partes() As String = Split(f, "|")
            If Array.IndexOf(Split(partes(1), ","), CStr(idpais)) >= 0 Then lCb.Items.Add(partes(0))
        Next
    End Sub
#End Region

#Region "Medios de Pago"
    ''' <summary>
    ''' Payment media in the order of the Pagos buttons: 1 cash, 2 debit, 3 credit card, 4 others,
    ''' 5 specials (other currencies), 6 cheques, 7 balance in favour, 8 and 9 withholdings; 0 is a
    ''' sale on credit, 10 several media, and any other code no payment.
    ''' </summary>
    Public Function DevMedioPagoSTR(ByVal medio As Integer) As String
        Select Case medio
            Case 0 : Return "Credito"
            Case 1 : Return "Efectivo"
            Case 2 : Return "Tarjetas de Débito"
            Case 3 : Return "Tarjetas de Crédito"
            Case 4 : Return "Otros Pagos"
            Case 5 : Return "Especiales"
            Case 6 : Return "Cheques"
            Case 7 : Return "Saldo a Favor"
            Case 8 : Return "Retención " & IVApais.ToString
            Case 9 : Return "Retención ISLR"
            Case 10 : Return "Pago Multiple"
            Case Else : Return "Ningun Pago"
        End Select
    End Function

    ''' <summary>
    ''' The code of a payment medium by its text; a text that is no medium gives 20, no payment.
    ''' </summary>
    Public Function DevMedioPagpINT(ByVal medio As String) As Integer
        For i As Integer = 0 To 10
            If DevMedioPagoSTR(i) = medio Then Return i
        Next
        Return 20
    End Function
#End Region

#Region "Clientes"
    Private Function Identificaciones() As String()
        If MyCodeCountry = 170 Then
            Return {"Registro Civil", "Tarjeta de Identidad", "Cédula de Ciudadanía", "Tarjeta de Extranjería", "Cédula de Extranjería", "NIT", "Pasaporte", "Documento de Identificación Extranjero"}
        ElseIf MyCodeCountry = 862 Then
            Return {IDpais.ToString, "Cédula", "Pasaporte"}
        Else
            Return {IDpais.ToString}
        End If
    End Function

    Private Function Contribuyentes() As String()
        If MyCodeCountry = 170 Then
            Return {"Simplificado", "Común"}
        ElseIf MyCodeCountry = 32 Then
            Return {"I = Responsable Inscripto", "N = No Responsable", "M = Monotributista", "E = Exento", "F = Consumidor Final", "T = Monotributista Social", "P = Monotributo Trabajador Independiente Promovido", "U = No Categorizado"}
        Else
            Return {"No Aplica"}
        End If
    End Function

    ''' <summary>
    ''' The item at code i, or the first item when i is outside the list.
    ''' </summary>
    Private Function DevItem(ByVal lista() As String, ByVal i As Double) As String
        If i < 0 Or i > lista.Length - 1 Then i = 0
        Return lista(CInt(i))
    End Function

    ''' <summary>
    ''' The code of a text in the list, or 0 when it is not there.
    ''' </summary>
    Private Function DevIndice(ByVal lista() As String, ByVal texto As String) As Integer
        Dim i As Integer = Array.IndexOf(lista, texto)
        If i < 0 Then i = 0
        Return i
    End Function

    Public Function DevJuridicoSTR(ByVal i As Double) As String
        Return DevItem(Juridicos, i)
    End Function

    Public Function DevjuridicoINT(ByVal texto As String) As Integer
        Return DevIndice(Juridicos, texto)
    End Function

    Public Function DevIdentificaSTR(ByVal i As Double) As String
        Return DevItem(Identificaciones(), i)
    End Function

    Public Function DevIdentificaINT(ByVal texto As String) As Integer
        Return DevIndice(Identificaciones(), texto)
    End Function

    Public Function DevContribuyeSTR(ByVal i As Double) As String
        Return DevItem(Contribuyentes(), i)
    End Function

    Public Function DevContribuyeINT(ByVal texto As String) As Integer
        Return DevIndice(Contribuyentes(), texto)
    End Function
#End Region

#Region "Merchant"
    Public Sub MerchantServ_list_integred(ByVal cmb As Object)
        Dim lCb As ComboBox = DirectCast(cmb, ComboBox)
        lCb.Items.Clear()
        For Each m As String In Merchants
            lCb.Items.Add(m)
        Next
    End Sub

    Public Function DevMerchanProvidersSTR(ByVal i As Double) As String
        Return DevItem(Merchants, i)
    End Function

    Public Function DevMerchanProvidersINT(ByVal texto As String) As Integer
        Return DevIndice(Merchants, texto)
    End Function
#End Region

End Class
