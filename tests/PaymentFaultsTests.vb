Imports System.Windows.Forms

''' <summary>
''' The ISLR retention among a document's payment media (Emisiones ›
''' Medios), Ventas › Devoluciones retried and on two invoices of one number and date, and
''' card lines at the card terminal.
''' </summary>
<Collection("Base de datos")>
Public Class PaymentFaultsTests

    Private Shared ReadOnly Formas As Global.JalvaFen.My.MyProject.MyForms = Global.JalvaFen.My.MyProject.Forms

    ''' <summary>A company with product P1 on an open day, whose documents are PDF files.</summary>
    Private Shared Sub Empresa(ByVal nbase As String)
        EmpresaConProducto(nbase)
        ImpFact.Length = 0 : ImpFact.Append("Documento Virtual en PDF")
    End Sub

    ''' <summary>Invoice number 1 of the day with order number pedido: 2 P1 for cliente, at hora.</summary>
    Private Shared Sub Factura(ByVal pedido As Integer, ByVal cliente As String, ByVal hora As String)
        TestDb.Sql("insert into ventas (fpedid, fnumero, fdate, fhora, ftipo, fclienten, fbase1, fiva1, ftotal, fefe, fcondicion, fcheckpos, fvencimiento) values (@p0, '1', '14/12/2026', @p1, 'FCT', @p2, 20, 3.2, 23.2, 23.2, 'CONTADO', 0, '14/12/2026')", pedido, hora, cliente)
        Dim lineas As New DataGridView With {.AllowUserToAddRows = False}
        eLocal_inicia(lineas)
        lineas.Rows.Add(2, "P1", "PLATO", 10, 20, "IVA1", "UNI", "COCINA", 0, 8, 0, "", "", "", "", "", "")
        Assert.True(GuardModfactV(lineas, pedido, "FCT", "2026\"))
    End Sub

    ''' <summary>
    ''' A quick sale paid with a retention of ISLR of 2 and cash is invoiced from ventas ›
    ''' Facturar; Emisiones › Ver Medios (RepFPagos) then lists the retention.
    ''' </summary>
    <Fact>
    Public Sub RetencionIslr_SaleEnLosMediosDelDocumento()
        Empresa("d3restaurant_i15b_islr")
        Assert.Equal(1, New stock().Set_Comprometer("P1", 2, 0))
        AddProdenPlaces(0, 2, 0, 2, "P1", "PLATO", 10, 20, "IVA1", "UNI", "COCINA", 0, 8, 0, "0", "", "", "", YoSoy, "", 0, 0)
        Formas.ventas.lbltipo.Text = "Rapida" : Formas.ventas.lbltable.Text = "0"
        AbrirCuentaV(True, "R", 0, 0)
        Dim v As ventas = Formas.ventas
        Respondiendo(Sub()
                         v.Show()
                         v.FacturarToolStripMenuItem.PerformClick()
                     End Sub,
            Sub(p)
                p.rbmultiple.Checked = True
                p.btnretislr.PerformClick()
            End Sub,
            Function(f)
                If TypeOf f Is checkpaid AndAlso CDbl(CType(f, checkpaid).txtc1.Text) = 0 Then CType(f, checkpaid).txtc1.Text = "2"
                Return False
            End Function)
        v.Dispose()
        Assert.True(MostrarMyDoducumento(TestDb.Valor("select fnumero from ventas"), "FCT", "14/12/2026", True))
        Dim medios As New List(Of String)
        Dim r As RepFPagos = Formas.RepFPagos
        AddHandler r.Shown, Sub()
                                For Each fila As DataGridViewRow In r.db1.Rows
                                    medios.Add(fila.Cells(1).Value & "=" & fila.Cells(2).Value)
                                Next
                                r.BeginInvoke(New MethodInvoker(AddressOf r.Close))
                            End Sub
        Manejar(Formas.Emisiones, "LinkLabel3_LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
        Formas.Emisiones.Dispose()
        Assert.Contains("Retenciones ISLR=2,00", medios)
        Assert.Contains("Efectivo=21,20", medios)
    End Sub

    ''' <summary>
    ''' Procesar with nothing to return is refused; Procesar again, with one unit to return,
    ''' takes that unit to the credit note in Emisiones.
    ''' </summary>
    <Fact>
    Public Sub Devolucion_ProcesarOtraVezTrasLaNegativa()
        Empresa("d3restaurant_i15b_dev1")
        Factura(7, "ANA", "09:00")
        Dim d As Devolucion = Formas.Devolucion
        Dim em As Emisiones = Formas.Emisiones
        Dim vuelve As Object = Nothing
        AddHandler em.Shown, Sub() em.BeginInvoke(Sub()
                                                      vuelve = em.db1(0, 0).Value
                                                      em.Close()
                                                  End Sub)
        AlMostrar(d, Sub()
                         d.btnabrir.PerformClick()
                         d.dblineas(4, 0).Value = 0
                         d.btnprocesar.PerformClick()
                         d.dblineas(4, 0).Value = 1
                         d.btnprocesar.PerformClick()
                     End Sub, Sub() d.ShowDialog())
        Assert.Equal(1.0, CDbl(vuelve))
    End Sub

    ''' <summary>
    ''' A fiscal and a free-form invoice share number 1 and the date; the second one, picked
    ''' in Devoluciones, gets the credit note.
    ''' </summary>
    <Fact>
    Public Sub Devolucion_AcreditaLaFacturaElegida()
        Empresa("d3restaurant_i15b_dev2")
        Factura(5, "FISCAL", "09:00")
        Factura(6, "LIBRE", "10:00")
        Dim d As Devolucion = Formas.Devolucion
        TestDb.ProcesarNotaAlMostrar()
        AlMostrar(d, Sub()
                         d.db1.CurrentCell = d.db1(0, 1)
                         d.btnabrir.PerformClick()
                         d.btnprocesar.PerformClick()
                     End Sub, Sub() d.ShowDialog())
        Assert.Equal("5:0 6:1", TestDb.Valor("select group_concat(fpedid, ':', fcheckpos order by fpedid separator ' ') from ventas where ftipo = 'FCT'"))
    End Sub

    ''' <summary>
    ''' A debit line of 0,50 at either card terminal (InstaPago 1, Vpos 2) is refused before it is
    ''' sent: the charge fails and the line stays to be approved.
    ''' </summary>
    <Fact>
    Public Sub TarjetaBajoElMinimo_QuedaPorAprobar()
        For Each protocolo As Short In {1, 2}
            Dim tarjeta As New Label With {.Text = "Débito*0,50**Por Aprobar*|"}
            Dim cobro As Boolean = True
            Responder(Sub() cobro = New MchSePotocols().LeerCardsVposN(protocolo, tarjeta, 0, "12345678", 0))
            Assert.False(cobro)
            Assert.StartsWith("Débito*0,50**Por Aprobar*", tarjeta.Text)
        Next
    End Sub

End Class
