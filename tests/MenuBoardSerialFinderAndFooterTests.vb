Imports System.Linq
Imports System.Windows.Forms

''' <summary>
''' The digital menu board from Misceláneos, the serial and product finder
''' from the sales report, and the fiscal printer's footer lines.
''' </summary>
<Collection("Base de datos")>
Public Class MenuBoardSerialFinderAndFooterTests

    Private Shared ReadOnly Formas As Global.JalvaFen.My.MyProject.MyForms = Global.JalvaFen.My.MyProject.Forms

    <Fact>
    Public Sub Miscelaneos_AbreElMenuActivoYSuPublicar()
        Preparar("d3restaurant_i17menu")
        Dim pn As pantalla = Formas.pantalla, p As pantalla_p = Formas.pantalla_p
        Dim titulo As String = Nothing
        AlMostrar(pn, Sub() AlMostrar(p, Sub() titulo = p.Text, Sub() pn.btp1.PerformClick()),
                  Sub() Formas.main.MenuActivoToolStripMenuItem.PerformClick())
        p.Dispose()
        Assert.Equal("Publicar Items", titulo)
    End Sub

    <Fact>
    Public Sub InformeDeVentas_EncuentraElProductoYAbreSuFactura()
        Preparar("d3restaurant_i17serial")
        Formas.main.lblfecaja.Text = "14/12/2026"
        Quien_es = "251111111111111111111111111" : UserOnline = "master"
        Sql("insert into ventas (fpedid, fnumero, fdate, fhora, ftipo, fclienten, ftotal, fcondicion) values (5, '21', '14/12/2026', '09:00', 'FCT', 'JUAN', 34.8, 'CONTADO')")
        Dim lineas As New DataGridView With {.AllowUserToAddRows = False}
        eLocal_inicia(lineas)
        lineas.Rows.Add(3, "P1", "PLATO", 10, 30, "IVA1", "UNI", "COCINA", 0, 12, 0, "", "", "", "")
        Assert.True(GuardModfactV(lineas, 5, "FCT", "2026\"))
        Dim r As rventas = Formas.rventas, fs As FindSerial = Formas.FindSerial, em As Emisiones = Formas.Emisiones
        Dim hallado As String = Nothing, factura As String = Nothing
        ' Reportes › Reporte de Ventas, then its finder: one product in the report's documents.
        AlMostrar(r, Sub() AlMostrar(fs, Sub()
                                              fs.UnSerialEspecificoEnElRangoToolStripMenuItem.PerformClick()
                                              fs.Txtpedidito.Text = "P1"
                                              fs.tlfind.PerformClick()
                                              hallado = fs.db1.Item(7, 0).Value
                                              AlMostrar(em, Sub() factura = em.ldoc.Text, Sub() Manejar(fs, "db1_DoubleClick"))
                                          End Sub, Sub() r.mnuseriales.PerformClick()), Sub() Seguridad(17, ""))
        fs.Dispose() : em.Dispose()
        Assert.Equal("PLATO", hallado)
        Assert.Equal("21", factura)
    End Sub

    <Fact>
    Public Sub ConfiguracionFiscal_ElPieDePaginaLlegaALaImpresora()
        Preparar("d3restaurant_i17pie")
        Quien_es = "201111111111111111111111111"
        ImpresoraFiscal()
        Dim s As setup = Formas.setup
        s.cmfacturaaqui.Text = "Impresora Fiscal BIXOLON SRP-350" : s.Txtpuertoprinter.Text = "COM1"
        Dim c As conffiscal = Formas.conffiscal
        Dim diario As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TfhkaNet.journal.txt")
        Dim antes As Integer = If(File.Exists(diario), File.ReadAllLines(diario).Length, 0)
        AlMostrar(c, Sub()
                         c.ToolStripMenuItem1.PerformClick()
                         c.tx1.Text = "GRACIAS POR SU VISITA" : c.tx2.Text = "VUELVA PRONTO"
                         c.btnaplica.PerformClick()
                     End Sub, Sub() Manejar(s, "Button6_Click"))
        s.Dispose() : c.Dispose()
        Dim nuevas As String() = File.ReadAllLines(diario).Skip(antes).ToArray()
        Assert.Contains(nuevas, Function(l) l.EndsWith("  PH91GRACIAS POR SU VISITA"))
        Assert.Contains(nuevas, Function(l) l.EndsWith("  PH92VUELVA PRONTO"))
    End Sub

    ''' <summary>
    ''' setup's message of more than 40 characters reaches the Bixolon as PH92 and PH93, the second
    ''' line taken from that message, not from the one stored before.
    ''' </summary>
    <Fact>
    Public Sub ConfiguracionFiscal_ElMensajeLargoLlegaEnteroALaImpresora()
        Preparar("d3restaurant_m4mensaje")
        ImpresoraFiscal()
        mensajeFac.Length = 0 : mensajeFac.Append("MENSAJE ANTERIOR DE LA EMPRESA")
        Dim nuevas As List(Of String)
        Try
            nuevas = LineasDelDiario("TfhkaNet", Sub() Call New fiscales().SET_AsignarMensaje("Impresora Fiscal BIXOLON SRP-350", "SU FACTURA ES SU GARANTIA, CONSERVELA. GRACIAS POR PREFERIRNOS"))
        Finally
            Pfiscal = False
        End Try
        Assert.Contains(nuevas, Function(l) l.EndsWith("  PH92SU FACTURA ES SU GARANTIA, CONSERVELA. G"))
        Assert.Contains(nuevas, Function(l) l.EndsWith("  PH93RACIAS POR PREFERIRNOS"))
    End Sub
End Class
