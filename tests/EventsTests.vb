Imports System.Linq
Imports System.Windows.Forms

''' <summary>
''' The main actions of forms: saving a product in invent, issuing
''' a credit note from Emisiones, importing a text file in ImportarBasetxt; each driven from its
''' control as a user drives it.
''' </summary>
<Collection("Base de datos")>
Public Class EventsTests

    Private Shared ReadOnly Formas As Global.JalvaFen.My.MyProject.MyForms = Global.JalvaFen.My.MyProject.Forms

    ''' <summary>
    ''' Runs act while a timer answers Yes to every message box and closes every other modal window
    ''' but dejar; returns the titles of the message boxes.
    ''' </summary>
    Private Shared Function Responder(ByVal act As Action, Optional ByVal dejar As Form = Nothing) As List(Of String)
        Dim titulos As New List(Of String)
        Dim t As New Timer With {.Interval = 150}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If Not f.Modal OrElse f Is dejar Then Continue For
                                   titulos.Add(f.Text)
                                   If f.GetType().Name = "MessageBoxForm" Then f.DialogResult = DialogResult.Yes Else f.Close()
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop() : t.Dispose()
        End Try
        Return titulos
    End Function

    <Fact>
    Public Sub Invent_GuardarCreaElProductoYLoModifica()
        TestDb.Preparar("d3restaurant_evinvent")
        Dim inv As invent = Formas.invent
        Responder(Sub()
                      inv.Show()
                      ' An unknown code asks whether to create it.
                      inv.FindProduct("P100")
                      inv.txtdescribe.Text = "PARRILLA MIXTA"
                      inv.txtcostfact.Text = "50"
                      inv.txtprecio1.Text = "116"
                      inv.txtexistencia.Text = "5"
                      inv.GuardarToolStripMenuItem.PerformClick()
                      inv.Close()
                  End Sub)
        Assert.Equal(5.0, CDbl(TestDb.Valor("select pinventarioinicial from productos where pcode = 'P100'")))

        inv = Formas.invent
        Responder(Sub()
                      inv.Show()
                      inv.FindProduct("P100")
                      Assert.Equal("PARRILLA MIXTA", inv.txtdescribe.Text)
                      Assert.Equal(116.0, CDbl(inv.txtprecio1.Text))
                      inv.ModificarYAgregarToolStripMenuItem.PerformClick()
                      inv.txtdescribe.Text = "PARRILLA PARA DOS"
                      inv.GuardarToolStripMenuItem.PerformClick()
                      inv.Close()
                  End Sub)

        inv = Formas.invent
        inv.Show()
        inv.FindProduct("P100")
        Assert.Equal("PARRILLA PARA DOS", inv.txtdescribe.Text)
        Assert.Equal(5.0, CDbl(inv.txtexistencia.Text))
        inv.Close()
    End Sub

    <Fact>
    Public Sub Emisiones_ProcesarEmiteLaNotaDeCredito()
        TestDb.Preparar("d3restaurant_evemision")
        Formas.main.lblfecaja.Text = "14/12/2026" : Formas.main.lblhora.Text = "10:00:00"
        TestDb.Valor("insert into productos (pcode, pdescribe, pexiste) values ('P1', 'PLATO', 0)")
        TestDb.Valor("insert into ventas (fpedid, fnumero, fdate, fhora, ftipo, fclienten, ftotal, fcondicion, fcheckpos) values (5, '21', '14/12/2026', '09:00', 'FCT', 'JUAN', 34.8, 'CONTADO', 0)")
        Dim lineas As New DataGridView With {.AllowUserToAddRows = False}
        eLocal_inicia(lineas)
        lineas.Rows.Add(3, "P1", "PLATO", 0, 30, "IVA1", "UNI", "COCINA", 0, 12, 0, "", "", "", "", "", "")
        Assert.True(GuardModfactV(lineas, 5, "FCT", "2026\"))
        ' As the customer's history opens it.
        Assert.True(MostrarMyDoducumento("21", "FCT", "14/12/2026", True))

        Dim em As Emisiones = Formas.Emisiones
        AddHandler em.Shown, Sub() em.BeginInvoke(Sub()
                                                      ' Paid back in cash, then Procesar.
                                                      em.r2.PerformClick()
                                                      em.btnnota.PerformClick()
                                                      If Not em.IsDisposed Then em.Close()
                                                  End Sub)
        Responder(Sub() em.ShowDialog(), em)

        Assert.Equal(-34.8, CDbl(TestDb.Valor("select ftotal from ventas where ftipo = 'NCD'")), 2)
        Assert.Equal(-34.8, CDbl(TestDb.Valor("select fefe from ventas where ftipo = 'NCD'")), 2)
        Assert.Equal(1, CInt(TestDb.Valor("select fcheckpos from ventas where ftipo = 'FCT'")))
        Assert.Equal(3.0, CDbl(TestDb.Valor("select pexiste from productos where pcode = 'P1'")))
    End Sub

    <Fact>
    Public Sub ImportarBasetxt_ImportaLosProductosDeUnArchivo()
        Dim raiz As String = TestDb.Preparar("d3restaurant_evimporta")
        TestDb.Valor("insert into productos (pcode, pdescribe) values ('A2', 'YA EXISTE')")
        File.WriteAllLines(raiz & "productos.txt", {
            Join({"A1", "HAMBURGUESA", "5", "10", "20", "COMIDAS", "IVA1", "UNI", "", "12", "0", "4"}, vbTab),
            Join({"A2", "REFRESCO", "1", "3", "50", "BEBIDAS", "IVA1", "UNI", "", "0", "0", "1"}, vbTab)})
        Dim imp As ImportarBasetxt = Formas.ImportarBasetxt
        Responder(Sub()
                      imp.Show()
                      imp.ProductosToolStripMenuItem.PerformClick()
                      ' The sale price in the file leaves out the tax.
                      imp.c4.Text = "Columna + iva"
                      Assert.True(imp.CargarArchivo(raiz & "productos.txt"))
                      imp.btnrevisar.PerformClick()
                      Assert.True(imp.btninicia.Enabled)
                      imp.btninicia.PerformClick()
                  End Sub)

        Assert.Equal(11.6, CDbl(TestDb.Valor("select pventa1 from productos where pcode = 'A1'")), 2)
        Assert.Equal(20.0, CDbl(TestDb.Valor("select pinventarioinicial from productos where pcode = 'A1'")))
        Assert.Equal("IVA1", TestDb.Valor("select piva from productos where pcode = 'A1'"))
        ' A code that exists is left as it was and listed as not imported.
        Assert.Equal("YA EXISTE", TestDb.Valor("select pdescribe from productos where pcode = 'A2'"))
        Assert.Equal(1, imp.db2.Rows.Count)
        imp.Close()
    End Sub

End Class
