' Sets up and prints a delivery-order document from the caller's sale data, using layout settings
' held on the shared plantilla form. CargardefaultVal fills that form with built-in defaults for a
' document-type code. OrdenDeEntrega first loads the saved layout for its printer key, or those
' defaults when loading fails. It then copies every argument into class-level fields, which the
' PrintPage handler OrdendeEntrega1 reads while drawing. The fields must therefore be set before
' Print is called, and two copies are printed for each call.
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Microsoft.Win32.Registry
Imports System.IO.File
Imports System.Drawing.Text
Imports TfhkaNet

Partial Public Class Facturacion

    Public Sub CargardefaultVal(ByVal ch As String)
        Try

            ' Besides chkprefijo, LE is the only branch that re-enables Chkserie and chkmedios.
            ' Enabled flags turned off by PR or OE stay off until a branch sets them again.
            If ch = "LE" Then
                plantilla.Chkserie.Enabled = True
                plantilla.Chkserie.CheckState = CheckState.Unchecked
                plantilla.txtserie.Text = "A" ' serie
                plantilla.chkmedios.Enabled = True
                plantilla.chkmedios.CheckState = CheckState.Unchecked
                plantilla.chktitulo.CheckState = CheckState.Unchecked
                plantilla.chkvended.CheckState = CheckState.Checked
                plantilla.chkcajasbul.CheckState = CheckState.Checked
                plantilla.chktransporte.CheckState = CheckState.Checked
                plantilla.chkprefijo.CheckState = CheckState.Unchecked
                plantilla.txtprefijo.Text = ""
            ElseIf ch = "OE" Then
                plantilla.Chkserie.Enabled = False
                plantilla.txtserie.Text = "" ' serie
                plantilla.chkmedios.Enabled = False
                plantilla.chktitulo.CheckState = CheckState.Unchecked
                plantilla.chkvended.CheckState = CheckState.Checked
                plantilla.chkcajasbul.CheckState = CheckState.Checked
                plantilla.chktransporte.CheckState = CheckState.Checked

            ElseIf ch = "PR" Then
                plantilla.Chkserie.Enabled = False
                plantilla.txtserie.Text = ""
                plantilla.chkmedios.Enabled = False
                plantilla.chkvended.Enabled = False
                plantilla.chkcajasbul.Enabled = False
                plantilla.chktransporte.Enabled = False
                plantilla.chktitulo.CheckState = CheckState.Checked
                plantilla.chkvended.CheckState = CheckState.Unchecked
                plantilla.chkcajasbul.CheckState = CheckState.Unchecked
                plantilla.chktransporte.CheckState = CheckState.Unchecked
                plantilla.chktipouni.CheckState = CheckState.Unchecked
                plantilla.chkprefijo.CheckState = CheckState.Unchecked
                plantilla.chkprefijo.Enabled = False
                plantilla.txtprefijo.Text = ""
            ElseIf ch = "PE" Then
                plantilla.Chkserie.Enabled = False
                plantilla.txtserie.Text = ""
                plantilla.chkmedios.Enabled = False
                plantilla.chktitulo.CheckState = CheckState.Checked
            End If
            ' These layout values apply to every code. For example, t3 = 10 becomes maxItems in
            ' OrdenDeEntrega when no saved layout exists.
            plantilla.chktotal.CheckState = CheckState.Unchecked
            plantilla.chkmaxitems.CheckState = CheckState.Unchecked
            plantilla.chkblack.CheckState = CheckState.Checked

            plantilla.tf1.Value = 8
            plantilla.tf2.Value = 8

            plantilla.t1.Value = 2
            plantilla.t2.Value = 1
            plantilla.t3.Value = 10
            plantilla.t4.Value = 0
            plantilla.e1.Value = 50
            plantilla.e2.Value = 700
            plantilla.e3.Value = 50
            plantilla.e4.Value = 480
            plantilla.chk1.CheckState = CheckState.Checked
            plantilla.chk2.CheckState = CheckState.Unchecked
            plantilla.chk3.CheckState = CheckState.Checked
            plantilla.chk4.CheckState = CheckState.Unchecked
            plantilla.chk5.CheckState = CheckState.Checked
            plantilla.chk6.CheckState = CheckState.Checked
            plantilla.chk7.CheckState = CheckState.Checked
            plantilla.chk8.CheckState = CheckState.Unchecked
            plantilla.c1.Value = 100
            plantilla.c2.Value = 110
            plantilla.c3.Value = 180
            plantilla.c4.Value = 400
            plantilla.c5.Value = 500
            plantilla.c6.Value = 600
            plantilla.c7.Value = 700
            plantilla.c8.Value = 750
            plantilla.nc1.Value = 10
            plantilla.nc2.Value = 15
            plantilla.nc3.Value = 70
            plantilla.nc4.Value = 30
            plantilla.nc5.Value = 15
            plantilla.nc6.Value = 15
            plantilla.nc7.Value = 5
            plantilla.nc8.Value = 4
        Catch ex As Exception

        End Try

    End Sub

    Public Function OrdenDeEntrega(ByVal nrft As Integer,
                               ByVal ImpresoraGlobal As String,
                              ByVal ImpresoraAsignada As String,
                              ByVal det_Pago As String,
                              ByVal Obji As Object,
                              ByVal SubTotal As Double,
                              ByVal MontoApagar As Double,
                              ByVal prdes As Double,
                              ByVal Tot_Desc As Double,
                              ByVal prRec As Double,
                              ByVal Tot_Recargo As Double,
                             ByVal Cond_pago As Boolean,
                              ByVal clinti As String,
                              ByVal cii As String,
                              ByVal diri As String,
                              ByVal tili As String,
                              ByVal FechaEmite As String,
                              ByVal FechaVence As String,
                              ByVal vendedor As String,
                              ByVal Transporte As String,
                              ByVal CajasBul As String,
                              ByVal OtroLoco As String,
                              ByVal Mipago As Double,
                              ByVal mensajeNuevo As String,
                              ByVal PedNum As String,
                              ByVal b1a As Double, ByVal b2a As Double, ByVal b3a As Double, ByVal bea As Double, ByVal i1a As Double, ByVal i2a As Double, ByVal i3 As Double) As Boolean

        ' The saved layout key is "OE" plus the global printer name, so printer "P1" reads key
        ' "OEP1". Defaults are used only when that load returns False.
        If Not Abre_conf_Fact("OE" & ImpresoraGlobal) Then
            CargardefaultVal("OE")
        End If

        ' The item limit comes from the form, so it reflects either the saved layout or the
        ' default of 10.
        maxItems = Val(plantilla.t3.Value)
        ItemsImpresos = 0 ' describe los items impresos en el ciclo de items de venta
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        Encabeza1 = True ' SI SE VA A IMPRIMIR ENCABEZADO
        objtt = Obji



        ' Setting Length to 0 clears each StringBuilder before appending, so text from a previous
        ' print cannot carry over into this one.
        det_pago1.Length = 0
        det_pago1.Append(det_Pago)
        clinti1.Length = 0
        Dim aff As String = ""
        ' When ltrue is False the client name gets a "DEMO " prefix, so "cliente x" prints as
        ' "DEMO CLIENTE X".
        If ltrue = False Then aff = "DEMO "
        clinti1.Append(aff & clinti.ToUpper)
        cii1.Length = 0
        cii1.Append(cii)
        diri1.Length = 0
        diri1.Append(diri)
        tili1.Length = 0
        tili1.Append(tili)

        FechaEmite1.Length = 0
        FechaEmite1.Append(FechaEmite)
        FechaVence1.Length = 0
        FechaVence1.Append(FechaVence)

        Vendedor1.Length = 0
        Vendedor1.Append(vendedor)

        MontosPagos1.Length = 0
        MontosPagos1.Append(OtroLoco)

        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(mensajeNuevo)

        montoSub = SubTotal
        montoApagar1 = MontoApagar
        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo

        Mipago1 = Mipago
        b1 = b1a
        be = bea
        i1 = i1a
        Cond_pago1 = Cond_pago

        PedNum1 = PedNum


        ' Obji is late-bound and must expose Rows.Count. With 5 rows, maximoTotal is 4, the last
        ' zero-based row index.
        maximoTotal = Val(objtt.Rows.Count) - 1
        Dim Impresor As New PrintDocument
        ControladorImpresion.Usar(Impresor)
        Try
            ' The handler must be attached before Print, because Print raises PrintPage for each
            ' page and the handler reads the fields set above.
            AddHandler Impresor.PrintPage, AddressOf Me.OrdendeEntrega1
            ' nrft = 0 asks for a new order number from AumentarNumbers('d'). Any other value
            ' reuses that number, for example when reprinting.
            If nrft = 0 Then
                NordenEntrega = AumentarNumbers("d"c)
            Else
                NordenEntrega = Val(nrft)
            End If

            ' The loop prints two copies. The assigned printer is set only when ValPrinter accepts
            ' it; otherwise the document's default printer is used.
            For n As Integer = 0 To 1 Step 1
                If ValPrinter(ImpresoraAsignada) Then Impresor.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                Impresor.Print()
            Next
            OrdenDeEntrega = True
        Catch ex As Exception
            ' The number is handed back only when this call allocated it (nrft = 0). A
            ' caller-supplied number is left untouched.
            If nrft = 0 Then DisminuirNumbers("d"c)
            MsgBox("No se puede imprimir" + ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
            OrdenDeEntrega = False
        End Try
    End Function


End Class
