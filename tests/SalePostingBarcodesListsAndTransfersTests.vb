''' <summary>
''' Posting a sale, the barcodes, the lists by
''' country and the transfer history.
''' </summary>
<Collection("Base de datos")>
Public Class SalePostingBarcodesListsAndTransfersTests

    Private Shared ReadOnly Formas As Global.JalvaFen.My.MyProject.MyForms = Global.JalvaFen.My.MyProject.Forms

#Region "Venta"
    ''' <summary>
    ''' A fresh company with product P1 (10 in stock) and a quick-sale account holding 2 of it, taken
    ''' as ventas.add takes an order: the stock committed and the line saved. Returns the sales form
    ''' opened on that account, as main opens it (AbrirCuentaV, then the form's load).
    ''' </summary>
    Private Shared Function CuentaConDosPlatos(ByVal nbase As String) As ventas
        TestDb.Preparar(nbase)
        Valor("insert into productos (pcode, pdescribe, pdepartamento, pden, piva, pcosto, pexiste, pcomprometido, psalidasx, ptotalsalidas, phoy, ptotalhoy, pventa1, pmedida) " &
              "values ('P1', 'PLATO', 'COCINA', 0, 'IVA1', 4, 10, 0, 0, 0, 0, 0, 10, 'UNI')")
        Assert.Equal(1, New stock().Set_Comprometer("P1", 2, 0))
        AddProdenPlaces(0, 2, 0, 2, "P1", "PLATO", 10, 20, "IVA1", "UNI", "COCINA", 0, 8, 0, "0", "", "", "", YoSoy, "", 0, 0)
        Dim v As ventas = Formas.ventas
        v.lbltipo.Text = "Rapida" : v.lbltable.Text = "0"
        Assert.True(AbrirCuentaV(True, "R", 0, 0))
        v.GetTotCuentasV("R", 0)
        Assert.True(CDbl(v.lbltotalVenta.Text) > 20)
        Formas.main.lblfecaja.Text = "14/12/2026" : Formas.main.lblhora.Text = "10:00:00"
        Return v
    End Function

    <Fact>
    Public Sub Listo_PostsTheSaleAndMovesTheStock()
        Dim v As ventas = CuentaConDosPlatos("d3restaurant_ownventa")
        Dim total As Double = CDbl(v.lbltotalVenta.Text)
        NFacturaGeneral = "7"
        Formas.Pagos.lblidcl.Text = "0"
        v.Listo(v.dbcuenta, "FCT", total, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, "CONTADO", "14/12/2026", "", 0, "", 1, "", "", "", "", "")

        Assert.Equal(1L, CLng(Valor("select count(*) from ventas where ftipo = 'FCT' and fnumero = '7'")))
        Assert.Equal(total, CDbl(Valor("select ftotal from ventas where fnumero = '7'")), 2)
        Assert.Equal(total, CDbl(Valor("select fefe from ventas where fnumero = '7'")), 2)
        Assert.Equal(8.0, CDbl(Valor("select pexiste from productos where pcode = 'P1'")), 3)
        Assert.Equal(0.0, CDbl(Valor("select pcomprometido from productos where pcode = 'P1'")), 3)
        Assert.Equal(2.0, CDbl(Valor("select psalidasx from productos where pcode = 'P1'")), 3)
        ' The account is emptied.
        Assert.Equal(0L, CLng(Valor("select count(*) from npedido where lmesa = 0 and ltipoi = 2")))
        Assert.Equal(0, v.dbcuenta.Rows.Count)
    End Sub

    <Fact>
    Public Sub Listo_OnCreditLeavesTheCustomerOwingTheSale()
        Dim v As ventas = CuentaConDosPlatos("d3restaurant_owncredito")
        Valor("insert into clientes (cid, crif, cnombre, cdeuda, ccompras) values (5, 'V12345678', 'CLIENTE CINCO', 0, 0)")
        Dim total As Double = CDbl(v.lbltotalVenta.Text)
        NFacturaGeneral = "8"
        Formas.Pagos.lblidcl.Text = "5" : Formas.Pagos.txtnombrecaja.Text = "CLIENTE CINCO" : Formas.Pagos.txtrifcaja.Text = "V12345678"
        v.Listo(v.dbcuenta, "FCT", 0, 0, 0, 0, 0, 0, total, 0, 0, 0, 0, 0, "CREDITO", "14/01/2027", "", 0, "", 0, "", "", "", "", "")

        Assert.Equal(total, CDbl(Valor("select fpco from ventas where fnumero = '8' and fcondicion = 'CREDITO' and fclienteid = 5")), 2)
        Assert.Equal(total, CDbl(Valor("select ljdebe from lugarprod where ljid = 5 and ljdoc = '8' and ljclave = 'FCT' and ljfechavence = '14/01/2027'")), 2)
        Assert.Equal(total, CDbl(Valor("select cdeuda from clientes where cid = 5")), 2)
    End Sub
#End Region

#Region "Codigos de barra"
    ''' <summary>
    ''' Widths of the bars and spaces along the middle of the image, in modules (the narrowest run
    ''' is one module), from the first bar to the last.
    ''' </summary>
    Private Shared Function Modulos(ByVal img As System.Drawing.Image) As List(Of Integer)
        Dim bmp As New System.Drawing.Bitmap(img)
        Dim y As Integer = bmp.Height \ 2
        Dim corridas As New List(Of Integer)
        Dim anterior As Boolean = False
        Dim inicio As Integer = -1
        For x As Integer = 0 To bmp.Width - 1
            Dim negro As Boolean = bmp.GetPixel(x, y).R < 128
            If inicio < 0 Then
                If negro Then inicio = x : anterior = True
            ElseIf negro <> anterior Then
                corridas.Add(x - inicio) : inicio = x : anterior = negro
            End If
        Next
        If anterior Then corridas.Add(bmp.Width - inicio)
        Dim minimo As Integer = Integer.MaxValue
        For Each c As Integer In corridas
            minimo = Math.Min(minimo, c)
        Next
        Dim res As New List(Of Integer)
        For Each c As Integer In corridas
            res.Add(c \ minimo)
        Next
        Return res
    End Function

    <Fact>
    Public Sub Code39_ReadsAsStartTextStopInUpperCase()
        ' Code 39: *, A and 1 (1 = wide element), parted by a narrow space.
        Dim esperado As String = "010010100" & "0" & "100001001" & "0" & "100100001" & "0" & "010010100"
        Dim leido As String = String.Join("", Modulos(New Code39().Generate("a1")).ConvertAll(Function(m) If(m = 3, "1", "0")))
        Assert.Equal(esperado, leido)
    End Sub

    <Fact>
    Public Sub Code128B_ReadsAsStartSymbolsCheckAndStop()
        ' "Hi": start B (104), H (40), i (73), check (104 + 40*1 + 73*2) mod 103 = 84, stop.
        Dim esperado As String = "211214" & "231113" & "142112" & "124112" & "2331112"
        Assert.Equal(esperado, String.Join("", Modulos(New Code128_CharacterSetB().Generate("Hi", True))))
    End Sub

    <Fact>
    Public Sub EAN13_ReadsWithItsCheckDigitAndParity()
        ' 590123412345 + check 7; first digit 5 sets the parity LGGLLG of the left half.
        Dim esperado As String = "101" & "0001011" & "0100111" & "0110011" & "0010011" & "0111101" & "0011101" & "01010" &
                                 "1100110" & "1101100" & "1000010" & "1011100" & "1001110" & "1000100" & "101"
        Dim leido As New System.Text.StringBuilder
        Dim bit As String = "1"
        For Each m As Integer In Modulos(New EAN13().Generate("5901234123450"))
            leido.Append(New String(bit(0), m))
            bit = If(bit = "1", "0", "1")
        Next
        Assert.Equal(esperado, leido.ToString)
        Assert.Equal(1, EAN13.DigitoControl("400638133393"))
    End Sub
#End Region

#Region "Listas por pais"
    <Fact>
    Public Sub DevPrinterIntegred_Venezuela_ListsTheModelsThatFiscalesStarts()
        ' The models that fiscales.Set_IniciaPF starts with the drivers of Venezuela.
        Dim venezuela() As String = {"BIXOLON SRP-270", "BIXOLON SRP-280", "BIXOLON SRP-350", "BIXOLON SRP-812", "ACLAS", "ACLAS PP9", "OKI",
            "Dascom Tally 1125", "Dascom DT230", "Custom Kube", "HKA 112", "HKA 80", "Pantum 3100DL", "STAR HSP7000", "PNP PF 220", "PNP PF 300",
            "Epson TM-T88IV Fi", "BMC Camel", "BMC TH34-EJ", "Bematech MP-20", "Bematech MP-2100", "Bematech MP-4000", "Vmax 221/222",
            "Vmax 221/222 OLD", "Vmax 280", "Vmax 580", "Vmax 300", "Hasar", "Quorion MF"}
        Dim cb As New System.Windows.Forms.ComboBox
        Call New Prod_listados().Dev_printer_integred(cb, 862)
        Dim fiscales As New List(Of String)
        For Each item As Object In cb.Items
            If CStr(item).StartsWith("Impresora Fiscal ") Then fiscales.Add(Mid(CStr(item), 18))
        Next
        Array.Sort(venezuela) : fiscales.Sort()
        Assert.Equal(venezuela, fiscales.ToArray())
        Assert.True(cb.Items.Contains("Forma Libre Estandar"))
        Assert.False(cb.Items.Contains("Factura Digital Dfacture"))
    End Sub

    <Fact>
    Public Sub CountriesFormat_SetsTheCountryFromItsStoredName()
        IntCountry.Length = 0 : IntCountry.Append("REPÚBLICA BOLIVARIANA DE VENEZUELA")
        Countries_Format()
        Assert.Equal(862, CInt(MyCodeCountry))
        Assert.Equal("RIF", IDpais.ToString)
        Assert.False(eDec)
        ' A country that is not in the list leaves no code and no error.
        IntCountry.Length = 0 : IntCountry.Append("ATLANTIDA")
        Countries_Format()
        Assert.Equal(0, CInt(MyCodeCountry))
    End Sub

    <Fact>
    Public Sub PaymentMedia_TextAndCodeGoBothWays()
        Dim pl As New Prod_listados
        For i As Integer = 0 To 10
            Assert.Equal(i, pl.DevMedioPagpINT(pl.DevMedioPagoSTR(i)))
        Next
        Assert.Equal(20, pl.DevMedioPagpINT("Bitcoin"))
        ' Emisiones refunds to the balance in favour by this text.
        Assert.Equal("Saldo a Favor", pl.DevMedioPagoSTR(7))
    End Sub

    <Fact>
    Public Sub CustomerKinds_FollowTheCountry()
        Dim pl As New Prod_listados
        MyCodeCountry = 170
        Assert.Equal(5, pl.DevIdentificaINT("NIT"))
        Assert.Equal("NIT", pl.DevIdentificaSTR(5))
        Assert.Equal("Registro Civil", pl.DevIdentificaSTR(42))
        MyCodeCountry = 32
        Assert.Equal(1, pl.DevContribuyeINT("N = No Responsable"))
        Assert.Equal(0, pl.DevIdentificaINT("NIT"))
    End Sub
#End Region

#Region "Traslados"
    <Fact>
    Public Sub CargarTraslados_ListsOnlyTheKindAsked()
        TestDb.Preparar("d3restaurant_owntras")
        Valor("insert into traslado (trasref, tras_fecha, trtipo, trmotivo, trcant, trcosto, trtotal, trcuantos) values (1, '14/12/2026', 'AUTC', 'Uso propio', 1, 2, 0, 0), (2, '14/12/2026', 'TRLO', 'Envio de productos', 3, 4, 0, 0)")
        Dim t As New Traslados
        Assert.True(t.cargarTrasLados("14/12/2026", "14/12/2026", "HOY", 2))
        Dim filas As New List(Of System.Windows.Forms.DataGridViewRow)
        For Each r As System.Windows.Forms.DataGridViewRow In t.db1.Rows
            If Not r.IsNewRow Then filas.Add(r)
        Next
        Assert.Single(filas)
        Assert.Equal("2", CStr(filas(0).Cells(1).Value))
        Assert.Equal("TRLO", CStr(filas(0).Cells(16).Value))
    End Sub
#End Region

End Class
