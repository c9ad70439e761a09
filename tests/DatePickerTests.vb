Imports System.Windows.Forms

''' <summary>
''' A date picker set from a Date takes the bare date, which Mono's picker reads in its
''' own format (dd/MM/yyyy); a date with its time made it throw. Each window is opened as its menu
''' opens it, on the cash date 15/12/2026, and its period choice or reopened row is run.
''' </summary>
<Collection("Base de datos")>
Public Class DatePickerTests

    Private Shared ReadOnly Formas As Global.JalvaFen.My.MyProject.MyForms = Global.JalvaFen.My.MyProject.Forms

    ''' <summary>A fresh company on the cash date, the master operator, and the window that abrir opens.</summary>
    Private Shared Sub Empresa(ByVal nbase As String, ByVal abrir As Action)
        TestDb.Preparar("d3restaurant_i14" & nbase)
        Formas.main.lblfecaja.Text = "15/12/2026"
        Quien_es = "25" & New String("1"c, 25) : UserOnline = "master"
        Responder(abrir)
    End Sub

    <Fact>
    Public Sub ReportesHistoricos_ListaLosReportesDelDiaDelMesYPorRango()
        Empresa("a", Sub() Seguridad(37, ""))
        Dim r As Reportes = Formas.Reportes
        r.rbt1.Checked = True
        Assert.Equal(#12/14/2026#, r.date1.Value)
        r.rbt2.Checked = True
        Assert.Equal(#11/15/2026#, r.date1.Value)
        r.rbt3.Checked = True
        Assert.Equal({#12/1/2026#, #12/15/2026#}, {r.date1.Value, r.date2.Value})
        Assert.True(r.LvReportes.Items.Count > 0)
        r.Close()
    End Sub

    <Fact>
    Public Sub Gastos_ElGastoListadoSeReabreYElAñoAnteriorSeElige()
        Empresa("b", Sub() Formas.main.mnugastos.PerformClick())
        Sql("INSERT INTO lista_gastos(gref, gfecha, gfechaa, gnumerof, gfechavence, gbtotal) VALUES(1, @p0, @p0, 'F-100', @p0, 116)", "15/12/2026")
        Dim g As gastos = Formas.gastos
        g.Button1.PerformClick()
        Responder(Sub() Manejar(g, "dbcompra_DoubleClick"))
        Assert.Equal("F-100", g.txtnumfac.Text)
        Assert.Equal(#12/15/2026#, g.txtemite.Value)
        g.cmbmoving.SelectedItem = "AÑO ANTERIOR"
        Assert.Equal(#12/15/2025#, g.date1.Value)
        g.Close()
    End Sub

    <Fact>
    Public Sub Produce_ElMesAnteriorSeElige()
        Empresa("c", Sub() Seguridad(94, "Producción y procesos"))
        Formas.Produce.DelMesAnteriorToolStripMenuItem.PerformClick()
        Assert.Equal(#11/15/2026#, Formas.Produce.date1.Value)
        Formas.Produce.Close()
    End Sub

    <Fact>
    Public Sub Clientes_ElHistoricoDeAyerSeElige()
        Empresa("d", Sub() Seguridad(20, ""))
        Formas.Clientes.cmbmoving.SelectedItem = "AYER"
        Assert.Equal(#12/14/2026#, Formas.Clientes.date1.Value)
        Formas.Clientes.Close()
    End Sub

    <Fact>
    Public Sub Traslados_ElAñoAnteriorSeElige()
        Empresa("e", Sub() Seguridad(14, ""))
        Formas.Traslados.cmbmoving.SelectedItem = "AÑO ANTERIOR"
        Assert.Equal(#12/15/2025#, Formas.Traslados.date1.Value)
        Formas.Traslados.Close()
    End Sub
End Class
