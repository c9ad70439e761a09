Imports System.Linq
Imports System.Windows.Forms

''' <summary>
''' Invoicing in each output mode that setup › Facturación stores (ImpFact), run as a user runs
''' it: ventas › Facturar opens Pagos, the customer is typed, cash pays, Facturar. Also the cash
''' withdrawal in the payment summary, the file kept for the digital invoice, and the tip slip,
''' credit and debit notes, delivery note and cheque slip on the fiscal printer (the notes also as
''' digital documents).
''' </summary>
<Collection("Base de datos")>
Public Class InvoicingTests

    Private Shared ReadOnly Formas As Global.JalvaFen.My.MyProject.MyForms = Global.JalvaFen.My.MyProject.Forms

    ''' <summary>
    ''' The station's settings file as setup › Este Equipo / Facturación writes it: invoicing
    ''' allowed here, the fiscal port on line 11, the mode on line 16 and the pre-invoice printer on 20; the forms load it again.
    ''' A fiscal printer is started as main starts it; the digital invoice is Colombia's.
    ''' </summary>
    Private Shared Sub Estacion(ByVal modo As String)
        Dim lineas(20) As String
        For i As Integer = 0 To 20
            lineas(i) = "#" & If(i < 3, "1", If(i = 11, "COM1", If(i = 16, modo, "")))
        Next
        If Left(modo, 16) = "Impresora Fiscal" Then lineas(20) = "#Usar Impresora Fiscal"
        File.WriteAllLines(RGlobaL & Empfolder & "Data\" & YoSoy & "_con.ini", lineas)
        CONF_LOCAL_open()
        Pfiscal = Left(modo, 16) = "Impresora Fiscal"
        If Pfiscal Then
            Dim fiscal As New fiscales
            fiscal.Set_CerrarPuertos(modo)
            fiscal.Set_IniciaPF(modo)
        End If
        If UsandoDfacture Then TestDb.Valor("UPDATE fijos SET hcountry = 'COLOMBIA'")
    End Sub

    ''' <summary>The company's e-invoice account, as setup's Factura Digital window saves it.</summary>
    Private Shared Sub ClaveDigital(ByVal token As String)
        Dim f As New Fact_digi_config
        f.txtokemempresa.Text = token : f.txtokemauthoriza.Text = "AUT-1" : f.lblambient.Text = "0" : f.lblrangu.Text = "0"
        f.pref1.Text = "FV" : f.pref2.Text = "NC" : f.pref3.Text = "ND" : f.ri1.Text = "1" : f.rf1.Text = "500"
        Assert.True(f.Guarda_ConfDfacture())
        f.Dispose()
    End Sub

    ''' <summary>
    ''' A fresh company with product P1 (10 a unit) and an open quick sale of 2 of them in ventas,
    ''' on a station in mode modo; lineas > 1 adds lines PLATO 002, PLATO 003... of 2 more each.
    ''' </summary>
    Private Shared Sub PedidoAbierto(ByVal nbase As String, ByVal modo As String, Optional ByVal lineas As Integer = 1)
        TestDb.Preparar(nbase)
        TestDb.Valor("insert into productos (pcode, pdescribe, pdepartamento, pden, piva, pcosto, pexiste, pcomprometido, psalidasx, ptotalsalidas, phoy, ptotalhoy, pventa1, pmedida) " &
                     "values ('P1', 'PLATO', 'COCINA', 0, 'IVA1', 4, 10, 0, 0, 0, 0, 0, 10, 'UNI')")
        Formas.main.lblfecaja.Text = Today.ToString("dd/MM/yyyy") : Formas.main.lblhora.Text = "10:00:00"
        Estacion(modo)
        Assert.Equal(1, New stock().Set_Comprometer("P1", 2, 0))
        AddProdenPlaces(0, 2, 0, 2, "P1", "PLATO", 10, 20, "IVA1", "UNI", "COCINA", 0, 8, 0, "0", "", "", "", YoSoy, "", 0, 0)
        For i As Integer = 2 To lineas
            AddProdenPlaces(0, 2, 0, 2, "P1", "PLATO " & i.ToString("000"), 10, 20, "IVA1", "UNI", "COCINA", 0, 8, 0, "0", "", "", "", YoSoy, "", 0, 0)
        Next
        Formas.ventas.lblmesname.Text = "" : Formas.ventas.lbltipo.Text = "Rapida" : Formas.ventas.lbltable.Text = "0"
        AbrirCuentaV(True, "R", 0, 0)
    End Sub

    ''' <summary>
    ''' The open quick sale of PedidoAbierto, invoiced in mode modo. enPagos runs once in Pagos
    ''' before the cash is given; responde answers the modal windows it knows. Returns the titles of
    ''' the message boxes answered.
    ''' </summary>
    Private Shared Function Facturar(ByVal nbase As String, ByVal modo As String, Optional ByVal enPagos As Action(Of Pagos) = Nothing,
                                     Optional ByVal responde As Func(Of Form, Boolean) = Nothing, Optional ByVal lineas As Integer = 1) As List(Of String)
        PedidoAbierto(nbase, modo, lineas)
        Dim v As ventas = Formas.ventas
        Try
            Return Respondiendo(Sub()
                                    v.Show()
                                    v.FacturarToolStripMenuItem.PerformClick()
                                End Sub, enPagos, responde)
        Finally
            v.Dispose()
            Pfiscal = False : UsandoDfacture = False : MyCodeCountry = 862
        End Try
    End Function

    Private Shared Function Diario(ByVal familia As String) As String
        Dim f As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, familia & ".journal.txt")
        Return If(File.Exists(f), File.ReadAllText(f), "")
    End Function

    Private Shared Function Fct() As String
        Return CStr(TestDb.Valor("select concat(fnumero, '|', ftotal, '|', fefe) from ventas where ftipo = 'FCT'"))
    End Function

    <Fact>
    Public Sub Facturar_EnPdf_DejaElDocumentoEnClientes()
        Dim avisos As List(Of String) = Facturar("d3restaurant_invpdf", "Documento Virtual en PDF")
        Assert.Contains("Documento satisfactorio", avisos)
        Dim pdf As String = RGlobaL & Empfolder & "Clientes\FCT" & Split(Fct(), "|")(0) & ".pdf"
        Assert.True(File.Exists(pdf), pdf)
        Dim t As String = Texto(pdf)
        Assert.Contains("ANA PEREZ", t)
        Assert.Contains("PLATO", t)
    End Sub

    <Fact>
    Public Sub Facturar_EnXml_DejaElDocumentoEnClientes()
        Dim avisos As List(Of String) = Facturar("d3restaurant_invxml", "Documento Virtual en XML")
        Assert.Contains("Documento satisfactorio", avisos)
        Dim xml As String = RGlobaL & Empfolder & "Clientes\FCT" & Split(Fct(), "|")(0) & ".xml"
        Assert.True(File.Exists(xml), xml)
        Dim t As String = File.ReadAllText(xml)
        Assert.Contains("ANA PEREZ", t)
        Assert.Contains("PLATO", t)
    End Sub

    ''' <summary>
    ''' In PDF, an invoice whose file cannot be written (the PDF of that number is held open) is not
    ''' issued and gives its number back: Facturar again issues it with that same number.
    ''' </summary>
    <Fact>
    Public Sub Facturar_EnPdf_SinArchivoDevuelveElNumero()
        Dim antes As Integer = -1
        Dim abierto As FileStream = Nothing
        Try
            Dim avisos As List(Of String) = Facturar("d3restaurant_invpdfabierto", "Documento Virtual en PDF",
                Sub(p)
                    antes = LoadSecuencial_Numbers("a"c)
                    abierto = New FileStream(RGlobaL & Empfolder & "Clientes\FCT" & (antes + 1) & ".pdf", FileMode.Create, FileAccess.Write, FileShare.None)
                End Sub)
            Assert.Contains("Error al facturar", avisos)
            Assert.Equal(CStr(antes + 1), Split(Fct(), "|")(0))
        Finally
            If abierto IsNot Nothing Then abierto.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Facturar_TicketExtendido_LlegaALaImpresora()
        Dim antes As Integer = CuentaPdf()
        Dim avisos As List(Of String) = Facturar("d3restaurant_invticket", "Ticket Extendido")
        Assert.DoesNotContain("Error al facturar", avisos)
        Assert.NotNull(Fct())
        Dim t As String = NuevoPdf(antes)
        Assert.NotNull(t)
        ' The ticket layout, not the free form's ("Dirección:").
        Assert.Contains("DIRECCION: CARACAS", t)
        Assert.Contains("PLATO", t)
    End Sub

    ''' <summary>
    ''' A ticket invoice whose first page fills up with one line still left prints that line on a
    ''' second page. The room of a page is measured first on a longer invoice.
    ''' </summary>
    <Fact>
    Public Sub Facturar_TicketExtendido_LaUltimaLineaPasaALaSiguientePagina()
        Dim desde As Date = Now
        Facturar("d3restaurant_m9ticketlargo", "Ticket Extendido", lineas:=150)
        Dim largo As String = TestDb.PdfCon(desde, "PLATO 150")
        Assert.NotNull(largo)
        Dim cabe As Integer = Text.RegularExpressions.Regex.Matches(largo.Split(ChrW(12))(0), "P1-PLATO").Count
        Assert.InRange(cabe, 2, 148)
        Dim ultimo As String = "PLATO " & (cabe + 1).ToString("000")
        ' PdfCon looks one second back, so the longer invoice must be older than that.
        Threading.Thread.Sleep(1100)
        desde = Now
        Dim avisos As List(Of String) = Facturar("d3restaurant_m9ticketpagina", "Ticket Extendido", lineas:=cabe + 1)
        Assert.DoesNotContain("Error al facturar", avisos)
        Dim t As String = TestDb.PdfCon(desde, "PLATO 002")
        Assert.NotNull(t)
        Assert.Contains(ultimo, t)
        Assert.Contains("SUB TOTAL", t)
    End Sub

    <Fact>
    Public Sub Facturar_TicketSinFormato30_LlegaALaImpresora()
        Dim antes As Integer = CuentaPdf()
        Dim avisos As List(Of String) = Facturar("d3restaurant_invsf30", "Ticket Extendido SF 30 Car")
        Assert.DoesNotContain("Error al facturar", avisos)
        Assert.NotNull(Fct())
        Dim t As String = NuevoPdf(antes)
        Assert.NotNull(t)
        ' The 30-character layout puts the time on its own line.
        Assert.Contains("Hora: 10:00:00", t)
        Assert.Contains("PLATO", t)
    End Sub

    ''' <summary>
    ''' A ticket of 30 characters with an address longer than its first line goes on where that
    ''' line stopped, neither skipping nor repeating characters.
    ''' </summary>
    <Fact>
    Public Sub Facturar_TicketSinFormato30_DireccionSigueEnLaLineaSiguiente()
        Dim direccion As String = "URB LAS MERCEDES CALLE PARIS CASA 12"
        Dim desde As Date = Now
        Dim avisos As List(Of String) = Facturar("d3restaurant_invsf30dir", "Ticket Extendido SF 30 Car", Sub(p) p.txtdircaja.Text = direccion)
        Assert.DoesNotContain("Error al facturar", avisos)
        Dim t As String = TestDb.PdfCon(desde, "DIRECCION: " & Left(direccion, 19))
        Assert.NotNull(t)
        Assert.Contains(Mid(direccion, 20), t.Split(ChrW(10)).Select(Function(l) l.Trim()))
    End Sub

    ''' <summary>
    ''' A ticket of 40 characters prints the whole invoice message set up in Facturación, 81
    ''' characters on three lines, its last character too.
    ''' </summary>
    <Fact>
    Public Sub Facturar_TicketSinFormato40_MensajeDe81ImprimeSuUltimoCaracter()
        Dim mensaje As String = "GRACIAS POR SU VISITA, LE ESPERAMOS PRONTO EN NUESTRO LOCAL DE LA CALLE REAL No 7"
        Assert.Equal(81, mensaje.Length)
        Dim desde As Date = Now
        Dim avisos As List(Of String) = Facturar("d3restaurant_invsf40msj", "Ticket Extendido SF 40 Car",
            Sub(p)
                TestDb.Sql("UPDATE fijos SET hmensaje1 = @p0", mensaje)
                Assert.True(CargarSetupValues())
            End Sub)
        Assert.DoesNotContain("Error al facturar", avisos)
        Dim t As String = TestDb.PdfCon(desde, Left(mensaje, 40))
        Assert.NotNull(t)
        Dim lineas As List(Of String) = t.Split(ChrW(10)).Select(Function(l) l.Trim()).ToList()
        Assert.Contains(Mid(mensaje, 41, 40).Trim(), lineas)
        Assert.Contains(Mid(mensaje, 81), lineas)
    End Sub

    ''' <summary>
    ''' On the fiscal printer the invoice goes out through Set_FacturarPF, and a tip given in
    ''' Pagos prints its slip after it.
    ''' </summary>
    <Fact>
    Public Sub Facturar_ImpresoraFiscal_ImprimeFacturaYPropina()
        Dim antes As Integer = Diario("TfhkaNet").Length
        Dim avisos As List(Of String) = Facturar("d3restaurant_invfiscal", "Impresora Fiscal BIXOLON SRP-350",
            Sub(p) p.btnpropina.PerformClick(),
            Function(f)
                If TypeOf f Is checkpaid AndAlso CDbl(CType(f, checkpaid).txtc1.Text) = 0 Then CType(f, checkpaid).txtc1.Text = "3"
                Return False
            End Function)
        Assert.DoesNotContain("Error al facturar", avisos)
        Dim nuevo As String = Diario("TfhkaNet").Substring(antes)
        Assert.Contains("ANA PEREZ", nuevo)
        Assert.Contains("PLATO", nuevo)
        Assert.Contains("PROPINA", nuevo.ToUpper)
    End Sub

    ''' <summary>
    ''' A customer address of 41 characters on a fiscal invoice: the first header line holds
    ''' 40 and the 41st goes on the next numbered line.
    ''' </summary>
    <Theory>
    <InlineData("Impresora Fiscal BIXOLON SRP-812")>
    <InlineData("Impresora Fiscal Dascom DT230")>
    <InlineData("Impresora Fiscal STAR HSP7000")>
    <InlineData("Impresora Fiscal HKA 80")>
    Public Sub Facturar_ImpresoraFiscal_DireccionDe41ImprimeSuUltimoCaracter(ByVal modo As String)
        Dim direccion As String = "AV LIBERTADOR EDIFICIO TORRE NORTE PISO Z"
        Assert.Equal(41, direccion.Length)
        Dim antes As Integer = Diario("TfhkaNet").Length
        Dim avisos As List(Of String) = Facturar("d3restaurant_m2direccion", modo, Sub(p) p.txtdircaja.Text = direccion)
        Assert.DoesNotContain("Error al facturar", avisos)
        Dim nuevo As String = Diario("TfhkaNet").Substring(antes)
        Assert.Contains("i01" & Left(direccion, 40), nuevo)
        Assert.Contains("i02Z" & vbLf, nuevo.Replace(vbCrLf, vbLf))
    End Sub

    ''' <summary>
    ''' Invoicing on the fiscal printer, paid with cash for the whole total and 5 more in Especiales, the
    ''' change given back: the cash closes the document, the printer refuses the Especiales line,
    ''' and the invoice is still issued and saved.
    ''' </summary>
    <Fact>
    Public Sub Facturar_ImpresoraFiscal_PagoMultipleConCambio()
        Dim antes As Integer = Diario("TfhkaNet").Length
        Dim avisos As List(Of String) = Facturar("d3restaurant_m3mixto", "Impresora Fiscal BIXOLON SRP-350",
            Sub(p)
                p.lblcash.Text = p.lblfinal.Text : p.lblespecial.Text = "5"
                p.SumaPagos()
                p.Button1.PerformClick()
            End Sub)
        Assert.DoesNotContain("Error al facturar", avisos)
        Assert.NotNull(Fct())
        Dim nuevo As String = Diario("TfhkaNet").Substring(antes)
        Assert.Contains("  205", nuevo)
        Assert.DoesNotContain("cancelled", nuevo)
    End Sub

    ''' <summary>
    ''' The Epson of Venezuela: the cash payment goes to the printer as its own command, and the
    ''' invoice closes once and is issued.
    ''' </summary>
    <Fact>
    Public Sub Facturar_ImpresoraFiscal_EpsonEnviaElPagoYCierraUnaVez()
        Dim antes As Integer = Diario("EpsonFPHostControlX").Length
        Dim avisos As List(Of String) = Facturar("d3restaurant_invepson", "Impresora Fiscal Epson TM-T88IV Fi")
        Dim nuevo As String = Diario("EpsonFPHostControlX").Substring(antes)
        Assert.DoesNotContain("Error al facturar", avisos)
        Dim lineas() As String = nuevo.Split(CChar(vbLf))
        Assert.Single(lineas, Function(l) l.Contains("  0A 05 | 00 00 |") AndAlso l.TrimEnd().EndsWith("| EFECTIVO | 2320"))
        Assert.Single(lineas, Function(l) l.Contains("  0A 06 | "))
        Assert.DoesNotContain("return code", nuevo)
    End Sub

    ''' <summary>
    ''' The Epsons of Venezuela and Argentina paid in Otros Pagos: the payment line carries that
    ''' payment's detail text.
    ''' </summary>
    <Theory>
    <InlineData("Impresora Fiscal Epson TM-T88IV Fi", "| TRANS 1234 BAN/ |  |  | OTROS PAGOS | 2320")>
    <InlineData("Impresora Fiscal Epson TM-U220AFii ARG", "| TRANS 1234 BAN/ | OTROS PAGOS | 2320")>
    Public Sub Facturar_ImpresoraFiscal_EpsonImprimeElDetalleDeOtrosPagos(ByVal modelo As String, ByVal pago As String)
        Dim antes As Integer = Diario("EpsonFPHostControlX").Length
        Facturar("d3restaurant_invepsonotros", modelo,
            Sub(p)
                p.lblotros.Text = p.lblfinal.Text : p.lblotros.Tag = "TRANS 1234 BAN/"
                p.SumaPagos()
                p.Button1.PerformClick()
            End Sub)
        Assert.Contains(pago, Diario("EpsonFPHostControlX").Substring(antes))
    End Sub

    ''' <summary>
    ''' The same Epson with a 10 % discount on an exempt line of 20.00: the printer gets 2.00 off.
    ''' </summary>
    <Fact>
    Public Sub Facturar_ImpresoraFiscal_EpsonDescuentaLaBaseExenta()
        Dim antes As Integer = Diario("EpsonFPHostControlX").Length
        Facturar("d3restaurant_invepsondesc", "Impresora Fiscal Epson TM-T88IV Fi",
            Sub(p)
                Formas.ventas.dbcuenta.Rows(0).Cells(5).Value = "EXENTO"
                p.lblprd.Text = "10" : p.lbldesc1.Text = "2"
            End Sub)
        Assert.Contains("| Descuento 10 %  | 200 | 0" & vbLf, Diario("EpsonFPHostControlX").Substring(antes).Replace(vbCrLf, vbLf))
    End Sub

    ''' <summary>
    ''' Factura Digital (Colombia): the document goes to the e-invoice service, and the file chosen
    ''' with Adjuntar follows it.
    ''' </summary>
    <Fact>
    Public Sub Facturar_FacturaDigital_LlegaAlServicioConSuAdjunto()
        Dim token As String = "EMP" & Guid.NewGuid().ToString("N")
        Dim adjunto As String = Path.Combine(Path.GetTempPath(), "acta_" & token & ".txt")
        File.WriteAllText(adjunto, "Acta de entrega")
        Dim avisos As List(Of String) = Facturar("d3restaurant_invdigital", "Factura Digital Dfacture",
            Sub(p)
                ClaveDigital(token)
                p.tladjuntar.PerformClick()
            End Sub,
            Function(f)
                If f.Text <> "Adjuntar Archivo para Enviar" Then Return False
                Dim nombre As Control = Nothing, abrir As Button = Nothing
                Dim pila As New Stack(Of Control)
                pila.Push(f)
                Do While pila.Count > 0
                    For Each c As Control In pila.Pop().Controls
                        If c.GetType() Is GetType(ComboBox) AndAlso c.Text = "" Then nombre = c
                        If TypeOf c Is Button AndAlso (c.Text.Contains("brir") OrElse c.Text.Contains("Open")) Then abrir = CType(c, Button)
                        pila.Push(c)
                    Next
                Loop
                nombre.Text = adjunto
                f.BeginInvoke(New MethodInvoker(Sub() abrir.PerformClick()))
                Return True
            End Function)
        Assert.Contains("Proceso Satisfactorio", avisos)
        Dim carpeta As String = "/tmp/jalvafen-servers/facturas/" & token
        Dim doc As String = Directory.GetFiles(carpeta, "*.xml").Single()
        Assert.Contains("ANA", File.ReadAllText(doc))
        Assert.Contains("PLATO", File.ReadAllText(doc))
        Assert.Equal("Acta de entrega", File.ReadAllText(Directory.GetFiles(Path.ChangeExtension(doc, ".adjuntos")).Single()))
    End Sub

    ''' <summary>
    ''' Factura Digital: a customer with one first name and two surnames is sent with the surnames
    ''' apart, and the one line of the sale and its one tax group go without empty slots.
    ''' </summary>
    <Fact>
    Public Sub Facturar_FacturaDigital_ApellidosYLineasSinHuecos()
        Dim token As String = "EMP" & Guid.NewGuid().ToString("N")
        Dim avisos As List(Of String) = Facturar("d3restaurant_m6digital", "Factura Digital Dfacture",
            Sub(p)
                ClaveDigital(token)
                p.txtnombrecaja.Text = "ANA PEREZ GOMEZ"
            End Sub)
        Assert.Contains("Proceso Satisfactorio", avisos)
        Dim t As String = File.ReadAllText(Directory.GetFiles("/tmp/jalvafen-servers/facturas/" & token, "*.xml").Single())
        Assert.Contains(">PEREZ GOMEZ</", t)
        Assert.DoesNotContain("FacturaDetalle i:nil", t)
        Assert.DoesNotContain("FacturaImpuestos i:nil", t)
    End Sub

    ''' <summary>
    ''' Retiro de Efectivo adds the withdrawal to the amount to collect, and the invoice
    ''' refuses it when no card pays.
    ''' </summary>
    <Fact>
    Public Sub RetiroDeEfectivo_SeSumaAlTotalYPideTarjeta()
        Dim final As Double = 0, avance As Double = 0, conRetiro As Double = 0
        Dim avisos As List(Of String) = Facturar("d3restaurant_invretiro", "Forma Libre Estandar",
            Sub(p)
                final = CDbl(p.lblfinal.Text)
                p.btnretiroefectivo.PerformClick()
                avance = CDbl(p.lblavanceEf.Text) : conRetiro = CDbl(p.lblfinal.Text)
                p.btncash.PerformClick()
                p.Button1.PerformClick()
                p.Close()
            End Sub,
            Function(f)
                If TypeOf f Is checkpaid AndAlso f.Text = "Retiro de Efectivo" Then CType(f, checkpaid).txtc1.Text = "50"
                Return False
            End Function)
        Assert.Equal(50.0, avance, 2)
        Assert.Equal(final + 50, conRetiro, 2)
        Assert.Contains("Imposible retiro de Efectivo", avisos)
        Assert.Null(Fct())
    End Sub

    ''' <summary>
    ''' A company whose invoice 21 (3 PLATO, CUFE-21) was issued today, and customer 4. In mode modo
    ''' a debit note on invoice 21 is issued (token: the e-invoice account) from Clientes › Nota de Débito, then the invoice is
    ''' opened in Emisiones and Procesar issues its credit note, paid back in cash. Returns the
    ''' titles of the message boxes answered.
    ''' </summary>
    Private Shared Function Notas(ByVal nbase As String, ByVal modo As String, Optional ByVal token As String = "") As List(Of String)
        TestDb.Preparar(nbase)
        Formas.main.lblfecaja.Text = Today.ToString("dd/MM/yyyy") : Formas.main.lblhora.Text = "10:00:00"
        Estacion(modo)
        If token <> "" Then ClaveDigital(token)
        TestDb.Valor("insert into clientes (cid, crif, cnombre, cdeuda) values (4, '40', 'COMERCIAL SOL', 0)")
        TestDb.Valor("insert into productos (pcode, pdescribe, pexiste) values ('P1', 'PLATO', 0)")
        EjecutarSql("insert into ventas (fpedid, fnumero, fdate, fhora, ftipo, fclienten, ftotal, fcondicion, fcheckpos, fuuid, fvencimiento) values (5, '21', @p0, '09:00', 'FCT', 'JUAN', 34.8, 'CONTADO', 0, 'CUFE-21', @p0)", Today.ToString("dd/MM/yyyy"))
        Dim lineas As New DataGridView With {.AllowUserToAddRows = False}
        eLocal_inicia(lineas)
        lineas.Rows.Add(3, "P1", "PLATO", 10, 30, "IVA1", "UNI", "COCINA", 0, 12, 0, "", "", "", "", "", "")
        Assert.True(GuardModfactV(lineas, 5, "FCT", Today.Year & "\"))
        Dim avisos As New List(Of String)
        Try
            Dim n As Ndebito = Formas.Ndebito
            n.lblidcl.Text = "4" : n.txtnombre.Text = "COMERCIAL SOL" : n.txtrif.Text = "40" : n.txtdocafecta.Text = "21"
            Assert.True(n.AgregarLinea("Intereses de mora", 100, "IVA1"))
            Dim ok As Boolean
            avisos.AddRange(Respondiendo(Sub() ok = n.EmitirNota(), Nothing, Nothing))
            n.Dispose()
            Assert.True(ok, String.Join(";", avisos))

            Assert.True(MostrarMyDoducumento("21", "FCT", Today.ToString("dd/MM/yyyy"), True))
            TestDb.ProcesarNotaAlMostrar()
            avisos.AddRange(Respondiendo(Sub() Formas.Emisiones.ShowDialog(), Nothing, Nothing))
        Finally
            Pfiscal = False : UsandoDfacture = False : MyCodeCountry = 862
        End Try
        Assert.True(-34.8 = CDbl(TestDb.Valor("select ifnull(sum(ftotal), 0) from ventas where ftipo = 'NCD'")), String.Join(";", avisos))
        Assert.Equal(116.0, CDbl(TestDb.Valor("select ftotal from ventas where ftipo = 'NDB'")), 2)
        Return avisos
    End Function

    ''' <summary>
    ''' Both notes on the fiscal printer, each naming the invoice it affects.
    ''' </summary>
    <Fact>
    Public Sub NotasFiscales_LleganALaImpresoraConSuFactura()
        Dim antes As Integer = Diario("TfhkaNet").Length
        ' Numbers left by notes of earlier tests would stand in for ones the printer never gave.
        NCreditoGeneral = "" : NDebitogeneral = ""
        ' The SRP-812 of the same family prints both notes; the SRP-350 has no debit note.
        Assert.DoesNotContain("Error al imprimir factura", Notas("d3restaurant_invnotas", "Impresora Fiscal BIXOLON SRP-812"))
        Dim nuevo As String = Diario("TfhkaNet").Substring(antes)
        Dim debito As String = nuevo.Substring(0, nuevo.IndexOf("DebitNote"))
        Dim credito As String = nuevo.Substring(debito.Length)
        Assert.Contains("iF*21", debito)
        Assert.Contains("INTERESES DE MORA", debito)
        Assert.Contains("iF*21", credito)
        Assert.Contains("||3,000||", credito)
        Assert.Contains("PLATO", credito)
        Assert.Contains("CreditNote", credito)
        ' Each note's row keeps the number the printer closed it with.
        Assert.StartsWith("DebitNote " & Format(Val(TestDb.Valor("select fnumero from ventas where ftipo = 'NDB'")), "00000000") & " ", credito)
        Assert.Contains("CreditNote " & Format(Val(TestDb.Valor("select fnumero from ventas where ftipo = 'NCD'")), "00000000") & " ", credito)
    End Sub

    ''' <summary>
    ''' Factura Digital: both notes reach the e-invoice service with their own numbering, each
    ''' naming the invoice it affects (number, and for the credit note its CUFE).
    ''' </summary>
    <Fact>
    Public Sub NotasDigitales_LleganAlServicioConSuFactura()
        Dim token As String = "EMP" & Guid.NewGuid().ToString("N")
        Dim avisos As List(Of String) = Notas("d3restaurant_invnotasdig", "Factura Digital Dfacture", token)
        Assert.Equal(2, avisos.Where(Function(t) t = "Proceso Satisfactorio").Count())
        Dim carpeta As String = "/tmp/jalvafen-servers/facturas/" & token
        Dim debito As String = File.ReadAllText(Path.Combine(carpeta, "ND1.xml"))
        Dim credito As String = File.ReadAllText(Path.Combine(carpeta, "NC1.xml"))
        Assert.Contains("FV-21", debito)
        Assert.Contains("FV-21", credito)
        Assert.Contains("CUFE-21", credito)
        Assert.Contains("PLATO", credito)
    End Sub

    ''' <summary>
    ''' On paper (Forma Libre Estandar) the credit note's page is titled as a credit note linked to
    ''' its invoice, not as an invoice.
    ''' </summary>
    <Fact>
    Public Sub NotaDeCreditoEnPapel_SeTitulaVinculadaASuFactura()
        Dim desde As Date = Now
        Notas("d3restaurant_invnotaspapel", "Forma Libre Estandar")
        Dim credito As String = TestDb.PdfCon(desde, "Nota de Crédito")
        Assert.NotNull(credito)
        Assert.Contains("Vinculada a la FACTURA 21", credito)
    End Sub

    ''' <summary>
    ''' In XML, each debit note from Clientes › Nota de Débito takes the debit-note number: two in a
    ''' row each say their own number, keep it in ventas and leave NDB&lt;n&gt;.xml.
    ''' </summary>
    <Fact>
    Public Sub NotasDeDebitoEnXml_CadaUnaConSuNumero()
        TestDb.Preparar("d3restaurant_invndbxml")
        Formas.main.lblfecaja.Text = Today.ToString("dd/MM/yyyy") : Formas.main.lblhora.Text = "10:00:00"
        Estacion("Documento Virtual en XML")
        TestDb.Valor("insert into clientes (cid, crif, cnombre, cdeuda) values (4, '40', 'COMERCIAL SOL', 0)")
        ' Numbers left by notes of earlier tests would stand in for the ones these notes take.
        NCreditoGeneral = "" : NDebitogeneral = ""
        For numero As Integer = 1 To 2
            Dim n As Ndebito = Formas.Ndebito
            n.Show()
            n.lblidcl.Text = "4" : n.txtnombre.Text = "COMERCIAL SOL" : n.txtrif.Text = "40"
            Assert.True(n.AgregarLinea("Intereses de mora", 100, "IVA1"))
            ' The texts of the message boxes; Mono's keeps its text in msgbox_text.
            Dim textos As New List(Of String)
            Responder(Sub() n.btnemitir.PerformClick(),
                      Function(f)
                          textos.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(f)))
                          Return False
                      End Function)
            n.Dispose()
            Assert.Contains("¡Nota de Débito # " & numero & " emitida satisfactoriamente!", textos)
            Assert.True(File.Exists(RGlobaL & Empfolder & "Clientes\NDB" & numero & ".xml"), "NDB" & numero & ".xml")
        Next
        Assert.Equal("1,2", CStr(TestDb.Valor("select group_concat(fnumero order by fpedid) from ventas where ftipo = 'NDB'")))
    End Sub

    ''' <summary>
    ''' With the fiscal printer as pre-invoice printer, Delivery › Imprimir prints the delivery
    ''' note of the order on screen, and Cheques › Slip Impresora Fiscal prints the cheque.
    ''' </summary>
    <Fact>
    Public Sub ImpresoraFiscal_ImprimeDespachoYCheque()
        Dim antes As Integer = Diario("TfhkaNet").Length
        Dim v As ventas = Formas.ventas
        Dim avisos As New List(Of String)
        Try
            PedidoAbierto("d3restaurant_invdespacho", "Impresora Fiscal STAR HSP7000")
            avisos.AddRange(Respondiendo(Sub() v.Show(), Nothing, Nothing))
            Dim d As Delivery = Formas.Delivery
            d.lblestatus.Text = "Abierto" : d.txtcliente.Text = "LUIS GOMEZ" : d.txtdir.Text = "CALLE 5" : d.txtdespachador.Text = "PEDRO"
            avisos.AddRange(Respondiendo(Sub() Manejar(d, "btnprint_Click"), Nothing, Nothing))
            d.Dispose()
            Dim ch As Chequeq = Formas.Chequeq
            ch.txtmontocheq.Text = "250" : ch.txtnombre.Text = "PROVEEDOR X" : ch.txtlugar.Text = "CARACAS"
            avisos.AddRange(Respondiendo(Sub() Manejar(ch, "SlipImpresoraFiscalToolStripMenuItem_Click"), Nothing, Nothing))
            ch.Dispose()
        Finally
            v.Dispose()
            Pfiscal = False
        End Try
        Assert.Equal({"Cheque Impreso por Slip Fiscal"}, avisos.ToArray())
        Dim nuevo As String = Diario("TfhkaNet").Substring(antes)
        Assert.Contains("LUIS GOMEZ", nuevo)
        Assert.Contains("PLATO", nuevo)
        Assert.Contains("<02113", nuevo)
        Assert.Contains("PROVEEDOR X", nuevo)
    End Sub

    ''' <summary>
    ''' The card-terminal voucher. A debit row as tpay_cards leaves it is charged at the agent
    ''' (the provider setup stores as 1), and Medios de Pago › Recibo de Transacción prints the
    ''' voucher the agent laid, on the fiscal printer. The agent lays it in the folder start.sh
    ''' gives it by default, where the program runs.
    ''' </summary>
    <Fact>
    Public Sub VoucherDeTarjeta_LlegaALaImpresoraFiscal()
        TestDb.Preparar("d3restaurant_invvoucher")
        Estacion("Impresora Fiscal BIXOLON SRP-350")
        YesVpos = 1
        Dim raiz As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(raiz, "stubs/servers/start.sh"))
            raiz = Path.GetDirectoryName(raiz.TrimEnd("/"c))
        Loop
        Dim carpeta As String = Environment.CurrentDirectory
        Dim antes As Integer = Diario("TfhkaNet").Length
        Dim r As RepFPagos = Formas.RepFPagos
        Dim avisos As New List(Of String)
        Try
            Dim tarjeta As New Label With {.Text = "Débito*20,00**Por Aprobar*|"}
            Dim cobro As Boolean
            avisos.AddRange(Respondiendo(Sub() cobro = New MchSePotocols().LeerCardsVposN(YesVpos, tarjeta, 0, "12345678", 0), Nothing, Nothing))
            Assert.True(cobro, String.Join(";", avisos))
            Assert.True(r.PrepararEspacio("Factura 1", {0, 0, 20, 0, 0, 0, 0, 0, 0, 0}, {"", "", tarjeta.Text, "", "", "", "", "", "", ""}))
            r.db1.CurrentCell = r.db1(1, 1)
            r.GetType().GetMethod("db1_KeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(r, {r.db1, New KeyEventArgs(Keys.Down)})
            Environment.CurrentDirectory = Path.Combine(raiz, "src/bin/Debug/net48")
            avisos.AddRange(Respondiendo(Sub() r.tlrecibptrans.PerformClick(), Nothing, Nothing))
        Finally
            Environment.CurrentDirectory = carpeta
            r.Dispose()
            Pfiscal = False : YesVpos = 0
        End Try
        Assert.Empty(avisos)
        Dim nuevo As String = Diario("TfhkaNet").Substring(antes)
        Assert.Contains("APROBADA tarjeta", nuevo)
        Assert.Contains("CEDULA 12345678", nuevo)
        Assert.Contains("MONTO 2000", nuevo)
    End Sub

    ''' <summary>
    ''' An invoice on an HKA 112 (BIO_112Legal): the customer line holds "CLIENTE: " and 47
    ''' characters, so a name of 48 goes on with its last letter on the next header line.
    ''' </summary>
    <Fact>
    Public Sub Hka112_ElNombreDe48LetrasLlegaEntero()
        TestDb.Preparar("d3restaurant_m4hka")
        ImpresoraFiscal()
        Dim nombre As String = "INVERSIONES GASTRONOMICAS DEL CENTRO ORIENTAL CA"
        Assert.Equal(48, nombre.Length)
        Dim lineas As New DataGridView With {.AllowUserToAddRows = False}
        eLocal_inicia(lineas)
        lineas.Rows.Add(2, "P1", "PLATO", 10, 20, "EXENTO", "UNI", "COCINA", 0, 8, 0, "", "", "", "")
        Dim antes As Integer = Diario("TfhkaNet").Length
        Dim hoy As String = Today.ToString("dd/MM/yyyy")
        Dim impresa As Boolean
        Try
            impresa = New Bixolon().BIO_112Legal("", lineas, 20, 0, 0, 0, 0, True, nombre, "12345678", "", "", hoy, hoy, "", "", "", "", 20, "", 1, "", "")
        Finally
            Pfiscal = False
        End Try
        Dim nuevas As String() = Diario("TfhkaNet").Substring(antes).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.True(impresa)
        Assert.Contains(nuevas, Function(l) l.TrimEnd().EndsWith("  i02CLIENTE: INVERSIONES GASTRONOMICAS DEL CENTRO ORIENTAL C"))
        Assert.Contains(nuevas, Function(l) l.TrimEnd().EndsWith("  i03A"))
    End Sub

End Class
