Imports System.Linq
Imports System.Windows.Forms

''' <summary>
''' Customers and purchases as their menus run them: the notice mailed to every customer, the
''' customer's name looked up by RIF with the tax authority, the real cost that a purchase leaves
''' on its products, and an import purchase reopened from the list and applied.
''' </summary>
<Collection("Base de datos")>
Public Class CustomerPurchaseFaultsTests
    Implements IDisposable

    Private Shared ReadOnly Formas As Global.JalvaFen.My.MyProject.MyForms = Global.JalvaFen.My.MyProject.Forms
    Private Shared ReadOnly Servidores As String = "/tmp/jalvafen-servers/"
    Private ReadOnly Pais As Short = MyCodeCountry

    Public Sub Dispose() Implements IDisposable.Dispose
        MyCodeCountry = Pais : WhitoutSafe = False
        CerrarVentanas()
    End Sub

    ''' <summary>A new company, today open, with the master online and product P1.</summary>
    Private Shared Sub Empresa(ByVal nbase As String)
        TestDb.Preparar(nbase)
        Formas.main.lblfecaja.Text = Today.ToString("dd/MM/yyyy")
        Quien_es = "25" & New String("1"c, 25) : Quien_esDiario = "25" : UserOnline = "master"
        WhitoutSafe = True : exOpera = False
        Sql("INSERT INTO productos(pcode, pdescribe, pmedida, pden, piva, pexiste, pcosto, pventa1, pdeposito1, pdeposito2, pdeposito3) VALUES('P1', 'Harina', 'UNI', 0, 'IVA1', 0, 5, 8, 0, 0, 0)")
    End Sub

    ''' <summary>
    ''' A credit purchase of cantidad units of P1 at costo, typed and saved as the user does; an
    ''' import one also gets its import data (FOB 100, national base 50) through its own panel.
    ''' </summary>
    Private Shared Function Compra(ByVal factura As String, ByVal costo As String, ByVal cantidad As String, ByVal importa As Boolean) As compras
        Dim f As New compras()
        f.Show()
        f.tlnueva.PerformClick()
        f.txtprov.Text = "Proveedor Uno" : f.txtrifprov.Text = "J-123" : f.txtnumfac.Text = factura : f.txtcontrol.Text = "C-" & factura
        f.txtidprov.Text = "1" : f.rbcre.Checked = True
        If importa Then
            f.RadioButton3.Checked = True
            f.btnimport.PerformClick()
            f.txtfobi.Text = "100" : f.TextBox4.Text = "50" : f.txtprovee2.Text = "ADUANA" : f.lblid2.Text = "2"
            f.Button12.PerformClick()
        End If
        Responder(Sub() f.btnfinpaso1.PerformClick())
        f.Buscar_producto_enCompras("P1")
        f.txtcosto.Text = costo : f.txtprecio1.Text = "30" : f.txtexistencia.Text = cantidad
        Responder(Sub() f.btnagregaprod.PerformClick())
        Return f
    End Function

    <Fact>
    Public Sub EnviarCorreoATodos_LlegaACadaCliente()
        Empresa("d3restaurant_i16a_correo")
        Dim marca As String = Guid.NewGuid().ToString("N").Substring(0, 8)
        Sql("INSERT INTO clientes(cid, crif, cnombre, ccorreo) VALUES (1, 'V1', 'ANA', @p0), (2, 'V2', 'LUIS', @p1)", "ana" & marca & "@cliente.test", "luis" & marca & "@cliente.test")
        Assert.True(New Correo().Save_Correo("caja@empresa.test¦127.0.0.1¦25¦caja@empresa.test¦clave¦¦0¦0¦0"))
        Dim c As Clientes = Formas.Clientes
        c.Show()
        c.txtsearch.Text = "V1" : Teclea(c.txtsearch, ChrW(13))
        Dim pulsado As Boolean = False
        Responder(Sub() c.EnviarCorreoATodosLosClientesToolStripMenuItem.PerformClick(),
                  Function(arriba)
                      If Not TypeOf arriba Is enviarcorreo Then Return False
                      Dim d As enviarcorreo = CType(arriba, enviarcorreo)
                      If pulsado Then d.Close() Else pulsado = True : d.BeginInvoke(New MethodInvoker(Sub() d.btnenviar.PerformClick()))
                      Return True
                  End Function)

        Dim correo As String = Nothing
        For i As Integer = 1 To 20
            correo = Directory.GetFiles(Servidores & "maildir/new").Select(Function(f) File.ReadAllText(f)).FirstOrDefault(Function(t) t.Contains(marca))
            If correo IsNot Nothing Then Exit For
            Threading.Thread.Sleep(250)
        Next
        Assert.NotNull(correo)
        Assert.Contains("X-RcptTo: ana" & marca & "@cliente.test, luis" & marca & "@cliente.test", correo)
    End Sub

    <Fact>
    Public Sub ValidarAnteElFisco_TraeElNombreDelRif()
        Empresa("d3restaurant_i16a_fisco")
        MyCodeCountry = 862
        Dim rif As String = "J" & New Random().Next(10000000, 99999999) & "1"
        File.AppendAllText(Servidores & "contribuyentes.txt", rif & vbTab & "INVERSIONES " & rif & ", C.A." & vbLf)
        Dim c As Clientes = Formas.Clientes
        c.Show()
        Responder(Sub() c.ToolStripButton1.PerformClick())
        c.txtrif.Text = rif.Insert(1, "-") : c.txtnombre.Text = "X"
        c.ValidarInformaciónAnteElFiscoToolStripMenuItem.PerformClick()
        Assert.Equal("INVERSIONES " & rif & ", C.A.", c.txtnombre.Text)
        ' A RIF that the registry does not hold leaves the name as typed.
        c.txtrif.Text = rif.Replace("J", "G") : c.txtnombre.Text = "LUIS"
        c.ValidarInformaciónAnteElFiscoToolStripMenuItem.PerformClick()
        Assert.Equal("LUIS", c.txtnombre.Text)
    End Sub

    <Fact>
    Public Sub Compra_DejaElCostoRealPorUnidad()
        Empresa("d3restaurant_i16a_costo")
        Dim f As compras = Compra("F-1", "12", "10", False)
        Responder(Sub() f.button8.PerformClick())
        Assert.Equal(12.0, Num("select pcostoreal from productos where pcode='P1'"))
    End Sub

    <Fact>
    Public Sub CompraDeImportacionReabierta_SeAplicaConSuLibro()
        Empresa("d3restaurant_i16a_importa")
        Dim f As compras = Compra("I-1", "12", "10", True)
        ' The import costs (lblf3) are among the direct costs, and the total counts them once.
        Assert.Equal("50,00|50,00|50,00", f.lblf3.Text & "|" & f.lblt1.Text & "|" & f.lbltotalr.Text)
        Responder(Sub() f.tlcancel.PerformClick())
        ' The window closed and opened again, the purchase picked in its list.
        Responder(Sub() f.Close())
        f = New compras()
        f.Show()
        Dim fila As DataGridViewRow = f.Dbcompra.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(2).Value) = "I-1")
        f.Dbcompra.CurrentCell = fila.Cells(0)
        Manejar(f, "dbcompra_Click")
        Responder(Sub() Manejar(f, "dbcompra_DoubleClick"))
        Responder(Sub() f.button8.PerformClick())
        Assert.Equal(100 + Iva1, Num("select lbtotalImport from lbcompras where lbnfac='I-1'"), 2)
        Assert.Equal(50 * Iva1 / 100, Num("select lbiva1 from lbcompras where lbnfac='I-1'"), 2)
    End Sub

    ''' <summary>
    ''' BEBIDAS (with a red picture) and POSTRES (without one). BEBIDAS viewed, then Nuevo with a
    ''' blue picture: the new department gets it and BEBIDAS keeps its own. BEBIDAS viewed, then
    ''' POSTRES picked with the keys and renamed: it gets no picture of another.
    ''' </summary>
    <Fact>
    Public Sub Departamentos_CadaImagenQuedaConSuDepartamento()
        Empresa("d3restaurant_deptoimg")
        Sql("INSERT INTO linea(llinea) VALUES ('BEBIDAS'), ('POSTRES')")
        Dim dep As String = RGlobaL & Empfolder & "RCust\Icount\dep"
        For Each img In {Tuple.Create(dep & "1.jpg", Drawing.Color.Red), Tuple.Create(RGlobaL & "azul.jpg", Drawing.Color.Blue)}
            Using b As New Drawing.Bitmap(67, 65)
                Drawing.Graphics.FromImage(b).Clear(img.Item2)
                b.Save(img.Item1, Drawing.Imaging.ImageFormat.Jpeg)
            End Using
        Next
        Dim d As departa = Formas.departa
        d.Show()
        Dim elegir = Sub(fila As Integer)
                         d.LVw1.Items(fila).Focused = True : d.LVw1.Items(fila).Selected = True
                     End Sub
        elegir(0) : Manejar(d, "LVw1_Click")
        d.btnnew.PerformClick()
        d.txdes.Text = "CAFES"
        Llamar(d, "mostrarImagen", RGlobaL & "azul.jpg")
        Responder(Sub() d.btnsave.PerformClick())
        Dim id As Integer = CInt(TestDb.Valor("select llinid from linea where llinea = 'CAFES'"))
        Using roja As New Drawing.Bitmap(dep & "1.jpg")
            Assert.True(roja.GetPixel(30, 30).R > 200)
        End Using
        Assert.True(File.Exists(dep & id & ".jpg"))
        elegir(0) : Manejar(d, "LVw1_Click")
        elegir(2)
        d.btnedit.PerformClick()
        d.txdes.Text = "DULCES"
        Responder(Sub() d.btnsave.PerformClick())
        Assert.False(File.Exists(dep & "2.jpg"))
    End Sub

End Class
