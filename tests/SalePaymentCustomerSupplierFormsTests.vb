Imports System.Windows.Forms

''' <summary>
''' The sale, payment, customer and supplier forms, each opened as the program opens it, filled as
''' a user fills it, and its main action run: take an order, invoice it, customer file,
''' supplier file.
''' </summary>
<Collection("Base de datos")>
Public Class SalePaymentCustomerSupplierFormsTests

    Private Shared ReadOnly Formas As Global.JalvaFen.My.MyProject.MyForms = Global.JalvaFen.My.MyProject.Forms

    ''' <summary>
    ''' Runs accion while Responder answers the modal window on top, as a user would: a message box
    ''' takes its OK or Yes button, checkpaid takes the amount it proposes, and Pagos gets a customer, cash and
    ''' then Facturar. Returns the titles of the message boxes in order.
    ''' </summary>
    Private Shared Function Respondiendo(ByVal accion As Action) As List(Of String)
        Dim conCliente As Boolean = False
        Return Responder(accion,
            Function(arriba)
                If TypeOf arriba Is checkpaid Then
                    Dim cp As checkpaid = CType(arriba, checkpaid)
                    cp.BeginInvoke(New MethodInvoker(Sub() cp.Button1.PerformClick()))
                ElseIf TypeOf arriba Is Pagos Then
                    Dim p As Pagos = CType(arriba, Pagos)
                    If Not conCliente Then conCliente = True : p.lblidcl.Text = "0" : p.txtrifcaja.Text = "V12345678" : p.txtnombrecaja.Text = "ANA PEREZ" : p.txtdircaja.Text = "CARACAS" : p.txttelcaja.Text = "0212-5551234"
                    If CDbl(p.lblcash.Text) = 0 Then
                        p.BeginInvoke(New MethodInvoker(Sub() p.btncash.PerformClick()))
                    Else
                        p.BeginInvoke(New MethodInvoker(Sub() p.Button1.PerformClick()))
                    End If
                Else
                    Return False
                End If
                Return True
            End Function)
    End Function

    ''' <summary>
    ''' A quick sale; the code typed and confirmed with Intro, the price taken and the quantity
    ''' given. The line is in the account, saved as an order and its stock committed.
    ''' </summary>
    <Fact>
    Public Sub Ventas_ElProductoEscritoEntraEnLaCuenta()
        EmpresaConProducto("d3restaurant_laybventas")
        Dim v As ventas = Formas.ventas
        ' As main's Ventas Rápidas opens it.
        v.lblmesname.Text = "" : v.lbltipo.Text = "Rapida" : v.lbltable.Text = "0"
        AbrirCuentaV(True, "R", 0, 0)
        Dim avisos As List(Of String) = Respondiendo(
            Sub()
                v.Show()
                v.txtsearch.Text = "P1" : Teclea(v.txtsearch, ChrW(13))
                Teclea(v.cmbprecio, ChrW(13))
                v.txtcant.Text = "2" : Teclea(v.txtcant, ChrW(13))
            End Sub)

        Assert.Empty(avisos)
        Assert.Equal(1, v.dbcuenta.Rows.Count)
        Assert.Equal("P1", v.dbcuenta.Item(1, 0).Value)
        Assert.Equal(2.0, CDbl(v.dbcuenta.Item(0, 0).Value), 3)
        Assert.Equal(CDbl(v.lbltotalVenta.Text), CDbl(v.Lc1.Text), 2)
        Assert.True(CDbl(v.lbltotalVenta.Text) >= 20)
        Assert.Equal(1L, CLng(TestDb.Valor("select count(*) from npedido where lmesa = 0 and ltipoi = 2 and lcode = 'P1'")))
        Assert.Equal(2.0, CDbl(TestDb.Valor("select pcomprometido from productos where pcode = 'P1'")), 3)
        v.Dispose()
    End Sub

    ''' <summary>
    ''' The account is invoiced: Facturar opens Pagos, the customer is typed, cash pays the
    ''' exact total, and Facturar in Pagos prints and posts the sale.
    ''' </summary>
    <Fact>
    Public Sub Pagos_EfectivoPagaYFacturaLaCuenta()
        EmpresaConProducto("d3restaurant_laybpagos")
        Assert.Equal(1, New stock().Set_Comprometer("P1", 2, 0))
        AddProdenPlaces(0, 2, 0, 2, "P1", "PLATO", 10, 20, "IVA1", "UNI", "COCINA", 0, 8, 0, "0", "", "", "", YoSoy, "", 0, 0)
        Dim v As ventas = Formas.ventas
        v.lblmesname.Text = "" : v.lbltipo.Text = "Rapida" : v.lbltable.Text = "0"
        AbrirCuentaV(True, "R", 0, 0)
        Dim avisos As List(Of String) = Respondiendo(
            Sub()
                v.Show()
                Assert.True(CDbl(v.lbltotalVenta.Text) >= 20)
                v.FacturarToolStripMenuItem.PerformClick()
            End Sub)

        Assert.DoesNotContain("Error al facturar", avisos)
        Dim ftotal As Double = CDbl(TestDb.Valor("select ftotal from ventas where ftipo = 'FCT'"))
        Assert.True(ftotal >= 20)
        Assert.Equal(ftotal, CDbl(TestDb.Valor("select fefe from ventas where ftipo = 'FCT'")), 2)
        Assert.Equal("ANA PEREZ", TestDb.Valor("select cnombre from clientes where crif = 'V12345678'"))
        Assert.Equal(8.0, CDbl(TestDb.Valor("select pexiste from productos where pcode = 'P1'")), 3)
        Assert.Equal(0, v.dbcuenta.Rows.Count)
        ' Pagos gives the sale screen back, ready for the next order.
        Assert.True(v.Enabled)
        v.Dispose()
    End Sub

    ''' <summary>
    ''' Nuevo Cliente, the data typed, Guardar.
    ''' </summary>
    <Fact>
    Public Sub Clientes_NuevoClienteSeGuarda()
        TestDb.Preparar("d3restaurant_laybclientes")
        Formas.main.lblfecaja.Text = "14/12/2026"
        Dim c As New Clientes
        Dim avisos As List(Of String) = Respondiendo(
            Sub()
                c.Show()
                c.ToolStripButton1.PerformClick()
                c.txtrif.Text = "V-8.765.432"
                c.txtnombre.Text = "LUIS GOMEZ"
                c.txtdir.Text = "VALENCIA"
                c.txttel.Text = "0241-5551234"
                c.txtlimite.Text = "500"
                c.cmdsalvar.PerformClick()
            End Sub)

        Assert.Equal({"Clientes", "Clientes"}, avisos.ToArray())
        Assert.Equal("LUIS GOMEZ|VALENCIA", TestDb.Valor("select concat(cnombre, '|', cdireccion) from clientes where crif = 'V8765432'"))
        Assert.False(c.cmdsalvar.Enabled)
        c.Dispose()
    End Sub

    ''' <summary>
    ''' Nuevo Proveedor, the data typed, Guardar; the list shows it.
    ''' </summary>
    <Fact>
    Public Sub Proveedor_NuevoProveedorSeGuarda()
        TestDb.Preparar("d3restaurant_laybproveedor")
        Formas.main.lblfecaja.Text = "14/12/2026"
        Dim p As New proveedor
        Dim avisos As List(Of String) = Respondiendo(
            Sub()
                p.Show()
                p.ToolStripButton1.PerformClick()
                p.txtdescribe.Text = "DISTRIBUIDORA SOL"
                p.txtrif.Text = "j-30123456-7"
                p.txttel.Text = "0212-5550000"
                p.cmdsaLVAR.PerformClick()
            End Sub)

        Assert.Equal({"Proveedores"}, avisos.ToArray())
        Assert.Equal("DISTRIBUIDORA SOL", Trim(TestDb.Valor("select snombre from proveedores where srif = 'J301234567'")))
        Assert.False(p.cmdsaLVAR.Enabled)
        p.Dispose()
    End Sub

End Class
