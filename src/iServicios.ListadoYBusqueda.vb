' Lists, prints and looks up services stored in the MySQL table servicios for this form. ListadosS
' fills the shared DataTable myData with every service and starts printing. Imprimirhacer then
' draws one page per PrintPage event, using the shared counters ItemsImpresos, itemsActuales and
' maximoTotal to carry its position from page to page. FindServicio loads one row by code into
' myData, and mi_carga copies that row into the edit controls or blanks them. FindServicio can
' also switch the form into creating a new service when the code is not found.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Partial Public Class iServicios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' While cmdsalvar is enabled an edit is still open, so closing is refused with a message. Once
    ''' it is disabled the form may close.
    ''' </summary>
    Private Sub iServicios_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If cmdsalvar.Enabled = False Then
            e.Cancel = False
        Else
            MsgBox("¡No puede cerrar esta ventana hasta Finalizar las modificaciones!", MsgBoxStyle.Critical, "Finalizar Inventario")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Paints the header controls in the shared colour and writes the currency and tax names into
    ''' the captions. The sale-price formula and the tax caption depend on yesIva. It then fills the
    ''' list, runs the currency calculation and pins the window near the top-left corner.
    ''' </summary>
    Private Sub iServicios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Panel2.BackColor = MyColorDordaBex
        Label113.BackColor = MyColorDordaBex
        Label112.BackColor = MyColorDordaBex
        txtcode.BackColor = MyColorDordaBex
        Label59.BackColor = MyColorDordaBex
        Label3.BackColor = MyColorDordaBex
        Label6.BackColor = MyColorDordaBex

        lblenfact.Text = Mone.ToString
        Label2.Text = Mone.ToString
        Label12.Text = IVApais.ToString
        Label55.Text = "Total " & Mone.ToString
        Label13.Text = "Formuala P. Costo: Costo Factura + Costos Directos + Otros Costos =  Costo Full"
        If yesIva = True Then
            Label35.Text = "Formula P. Venta: Costo Full + Ganancia +  " & IVApais.ToString & " = Precio de Venta"
            lblpciva.Text = IVApais.ToString & " Incluido en Precio"
        Else
            Label35.Text = "Formula P. Venta: Costo Full + Ganancia = Precio de Venta"
            lblpciva.Text = IVApais.ToString & " No Incluido en Precio"
        End If
        lblenfact.Text = Mone.ToString
        Label36.Text = "Total " & Mone.ToString
        Label42.Text = "Promedio " & Mone.ToString
        Label45.Text = "Total Venta " & Mone.ToString
        Label46.Text = "Total Promedio " & Mone.ToString

        ListarTodas()

        CalcularVmonedas()

        Me.Location = New Point(10, 10)

    End Sub

#Region "ListadoS"

    ''' <summary>
    ''' Reads all services sorted by description into a fresh myData and prints them after the user
    ''' confirms the print dialog. Imprimirhacer reads the rows from that shared table while the
    ''' print runs.
    ''' </summary>
    Private Sub ListadosS()
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Sub
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select scode, sdescribe, sdepartamento, sgarantia, sextras, scosto, sventa1, sventa2, sventa3, sventa4, smedida, siva, scmd, ssalidasx, stotalsalidas, stotalsalidas2, shoy, stotalhoy FROM servicios Order By sdescribe ASC"
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            ' With no rows, nothing is printed; the Finally block still closes the connection.
            If myData.Rows.Count = 0 Then
                MsgBox("¡No existen registros para imprimir este listado")
                Exit Sub
            End If

            ' maximoTotal holds the index of the last row, which Imprimirhacer uses to detect that
            ' the list is finished.
            maximoTotal = myData.Rows.Count - 1
            Dim pageSetup As PageSettings = New PageSettings()
            Dim Vistaprevia As New PrintPreviewDialog
            Dim dialogoimp As New PrintDialog
            dialogoimp.UseEXDialog = True
            Try
                imprimedoc.DefaultPageSettings = pageSetup
                dialogoimp.Document = imprimedoc

                Dim resultadod As DialogResult = dialogoimp.ShowDialog()
                ' Printing only starts if the user accepts the dialog; cancelling just closes the
                ' connection.
                If resultadod = System.Windows.Forms.DialogResult.OK Then
                    ' The handler is removed before being added so that repeated calls keep a
                    ' single subscription. Otherwise each page event would run Imprimirhacer once
                    ' per earlier call.
                    RemoveHandler imprimedoc.PrintPage, AddressOf Imprimirhacer
                    AddHandler imprimedoc.PrintPage, AddressOf Imprimirhacer
                    ' Print raises PrintPage repeatedly, once per page, until Imprimirhacer sets
                    ' HasMorePages to False.
                    imprimedoc.Print()

                End If
                CN_Close(CoN)
            Catch ex As Exception
                MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                CN_Close(CoN)

            End Try

        Catch ex As Exception
            CN_Close(CoN)
        Finally
            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page: the company header, the column titles, then rows starting at ItemsImpresos.
    ''' It stops when the page count reaches maxItems or the rows run out. ItemsImpresos survives
    ''' between pages, so each page continues where the previous one stopped.
    ''' </summary>
    Private Sub Imprimirhacer(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim fimpresor As New StringFormat

        ' Far alignment makes the given x the right edge of the text, so the price columns at 600
        ' and 700 line up on their last digit.
        fimpresor.Alignment = StringAlignment.Far

        cory = 20

        ev.Graphics.DrawString(NombreEmpresa.ToString, New Font("Arial", 12, FontStyle.Bold), System.Drawing.Brushes.Blue, 20, cory)

        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Servicios\logo.jpg") Then
            ' Using disposes the image after drawing, so the logo file is not left open between
            ' pages.
            Using logo As Image = Image.FromFile(RGlobaL & Empfolder & "Servicios\logo.jpg")
                ev.Graphics.DrawImage(logo, 700, cory, 100, 100)
            End Using
        End If

        cory += 20
        ev.Graphics.DrawString(IDpais.ToString & " " & RifEmpresa.ToString, New Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, 20, cory)
        cory += 20
        ev.Graphics.DrawString(DirEmpresa.ToString, New Font("Arial", 7, FontStyle.Regular), System.Drawing.Brushes.Black, 20, cory)
        cory += 10
        ev.Graphics.DrawString(TelEmpresa.ToString, New Font("Arial", 7, FontStyle.Regular), System.Drawing.Brushes.Black, 20, cory)
        cory += 10


        cory += 20
        ev.Graphics.DrawString("LISTADO GENERAL DE SERVICIOS AL " & main.lblfecaja.Text, New Font("Arial", 10, FontStyle.Bold), System.Drawing.Brushes.Black, 20, cory)
        cory += 40
        ev.Graphics.DrawString("Codigo", New Font("Arial", 7, FontStyle.Bold), System.Drawing.Brushes.Black, 10, cory)
        ev.Graphics.DrawString("Descripción", New Font("Arial", 7, FontStyle.Bold), System.Drawing.Brushes.Black, 100, cory)
        ev.Graphics.DrawString("Extras", New Font("Arial", 7, FontStyle.Bold), System.Drawing.Brushes.Black, 350, cory)
        ev.Graphics.DrawString("Garantia.", New Font("Arial", 7, FontStyle.Bold), System.Drawing.Brushes.Black, 450, cory)
        ev.Graphics.DrawString("Precio 1", New Font("Arial", 7, FontStyle.Bold), System.Drawing.Brushes.Black, 600, cory, fimpresor)
        ev.Graphics.DrawString("Precio 2", New Font("Arial", 7, FontStyle.Bold), System.Drawing.Brushes.Black, 700, cory, fimpresor)

        ev.Graphics.DrawString("Tipo", New Font("Arial", 7, FontStyle.Bold), System.Drawing.Brushes.Black, 720, cory)
        ev.Graphics.DrawString("IVA", New Font("Arial", 7, FontStyle.Bold), System.Drawing.Brushes.Black, 750, cory)
        cory += 13

        Dim letra6 As New Font("Arial", 6, FontStyle.Regular)
        Dim letra7 As New Font("Arial", 7, FontStyle.Regular)
        ' Example: with 100 rows (maximoTotal 99) and maxItems 50, page one prints rows 0 to 49
        ' and ends with ItemsImpresos at 50. Page two prints rows 50 to 99, and ItemsImpresos
        ' reaches 100, which is past 99.
        While itemsActuales <> maxItems
            ' This check stops the loop on the last page when fewer than maxItems rows remain.
            If ItemsImpresos > maximoTotal Then Exit While


            ' Left cuts each text to a fixed length so it stays inside its column.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(myData.Rows(ItemsImpresos).Item("scode").ToString, 15), letra6, System.Drawing.Brushes.Black, 10, cory)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(myData.Rows(ItemsImpresos).Item("sdescribe").ToString, 60), letra7, System.Drawing.Brushes.Black, 100, cory)

            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(myData.Rows(ItemsImpresos).Item("sextras").ToString, 10), letra6, System.Drawing.Brushes.Black, 350, cory)

            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(myData.Rows(ItemsImpresos).Item("sgarantia").ToString, 12), letra7, System.Drawing.Brushes.Black, 450, cory)

            ev.Graphics.DrawString(Reemplazardecimales(myData.Rows(ItemsImpresos).Item("sventa1").ToString), letra7, System.Drawing.Brushes.Black, 600, cory, fimpresor)
            ev.Graphics.DrawString(Reemplazardecimales(myData.Rows(ItemsImpresos).Item("sventa2").ToString), letra7, System.Drawing.Brushes.Black, 700, cory, fimpresor)
            ev.Graphics.DrawString(Reemplazardecimales(myData.Rows(ItemsImpresos).Item("smedida").ToString), letra7, System.Drawing.Brushes.Black, 720, cory)
            ev.Graphics.DrawString(Reemplazardecimales(Microsoft.VisualBasic.Left(myData.Rows(ItemsImpresos).Item("siva").ToString, 10)), letra6, System.Drawing.Brushes.Black, 750, cory)

            ItemsImpresos += 1
            itemsActuales += 1
            ' Each row moves the drawing position down 15 units.
            cory += 15

        End While
        letra6.Dispose()
        letra7.Dispose()

        ' After the last row both counters go back to 0, so the next print starts from the first
        ' row.
        If ItemsImpresos > maximoTotal Then
            cory += 20
            ev.Graphics.DrawString("Sistemas DordaBex - Restaurant 1.0.49 - 23MR20, Impreso el " & Today.Date, New Font("Arial", 7, FontStyle.Regular), System.Drawing.Brushes.Black, 20, 1020)
            itemsActuales = 0
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            cory += 20
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", New Font("Arial", 7, FontStyle.Regular), System.Drawing.Brushes.Black, 20, cory)
            ev.Graphics.DrawString("Sistemas DordaBex - Restaurant 1.0.49 - 23MR20, Impreso el " & Today.Date, New Font("Arial", 7, FontStyle.Regular), System.Drawing.Brushes.Black, 20, 1020)
            itemsActuales = 0
            cory = 20
            ev.HasMorePages = True

        End If

    End Sub

#End Region

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Looks up a service by code. Apostrophes are removed first, and the code SERVICIO is refused
    ''' in any letter case. The query uses a parameter for the code. A match fills the form. With no
    ''' match the user may start a new service under that code.
    ''' </summary>
    Sub FindServicio(ByVal bfind As String)
        If bfind = "" Then Exit Sub
        bfind = Replace(bfind, "'", "")
        If UCase(bfind) = "SERVICIO" Then
            MsgBox("¡No se puede crear un Servicio con este codigo!", MsgBoxStyle.Exclamation, "Código prohibido")
            Exit Sub
        End If

        esnuevo = 0
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Sub
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select * FROM servicios where scode = @scode "
        ' Parameters are cleared before and after the query because myCommand is shared with other
        ' queries.
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@scode", bfind)
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            myCommand.Parameters.Clear()
            If myData.Rows.Count = 0 Then
                ' The connection is closed before the question dialog, so it is not held open
                ' while the user decides.
                CN_Close(CoN)
                Dim verif As String = MsgBox("¡El Código de Servicio (" & bfind.ToUpper & ") solicitado no existe!" & vbNewLine & _
                                      "¿Desea crear este producto?", vbYesNo + vbQuestion, "Crear Producto")
                If verif = vbYes Then
                    ' A code with forbidden characters is rejected before any control changes, and
                    ' the search box keeps the focus.
                    If FindInvalidCharacters(bfind) > 0 Then
                        MsgBox("No estan Permitidos los Siguientes Caracteres especiales /\*""¿?:<>|", MsgBoxStyle.Exclamation, "Código Incorrecto")
                        txtsearch.Focus()
                        Exit Sub
                    End If
                    esnuevo = 1
                    toton = True
                    ' mi_carga(False) blanks every field, including txtcode. The code is therefore
                    ' written back only after it, and esnuevo = 1 marks the next save as a new
                    ' record.
                    mi_carga(False)
                    Button1.Enabled = False
                    txtsearch.Enabled = False
                    txtcode.Text = bfind.ToUpper
                    llamalistaSTR()
                    If PvpEnOtraMOneda = False Then cmbmonedappal.Enabled = False
                    Inv_bloqCotroles(False, 1)
                    TabControl1.SelectTab(0)
                    txtdescribe.Focus()
                Else
                    txtcode.Text = ""
                    Exit Sub
                End If
            Else
                ' Clearing first means any control the loading branch does not set, such as
                ' txtcostorealvendido, shows 0 instead of the previous service's value.
                mi_carga(False)
                mi_carga(True)
                CN_Close(CoN)
            End If
        Catch ex As Exception
            myCommand.Parameters.Clear()
            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' With True it copies row 0 of myData into the controls, so myData must already hold the
    ''' looked-up row. With False it resets the controls to blanks and zeros. Both paths toggle the
    ''' modify menu and the statistics, then recalculate the currencies.
    ''' </summary>
    Private Sub mi_carga(ByVal okfind As Boolean)
        If okfind = True Then
            txtcode.Text = myData.Rows(0).Item("scode").ToString
            txtdescribe.Text = myData.Rows(0).Item("sdescribe").ToString
            txtdepartamento.Text = myData.Rows(0).Item("sdepartamento").ToString
            lblelcostofull.Text = Reemplazardecimales(myData.Rows(0).Item("scosto").ToString)
            txtcostfact.Text = Reemplazardecimales(myData.Rows(0).Item("scostoreal").ToString)
            txtprcosto1.Text = Reemplazardecimales(myData.Rows(0).Item("sgastos").ToString)
            txtprcosto2.Text = Reemplazardecimales(myData.Rows(0).Item("sdesc1").ToString)
            PreparaCostos()
            ' Val returns 0 for text that is not a number, so an empty or bad stored code maps to
            ' the default entry of each lookup.
            cmbmonedappal.Text = DevMonedaPVPSTR(CInt(Val(myData.Rows(0).Item("smoneydif").ToString)))
            txtprecio1.Text = Reemplazardecimales(myData.Rows(0).Item("sventa1").ToString)
            txtprecio2.Text = Reemplazardecimales(myData.Rows(0).Item("sventa2").ToString)
            txtpr1.Text = Reemplazardecimales(myData.Rows(0).Item("sporc1").ToString)
            txtpr2.Text = Reemplazardecimales(myData.Rows(0).Item("sporc2").ToString)
            cmbiva.Text = myData.Rows(0).Item("siva").ToString
            cmbimpresion.Text = DevComandaSTR(CInt(Val(myData.Rows(0).Item("scmd").ToString)))
            cmbambito.Text = DevAmbitoSTR(CInt(Val(myData.Rows(0).Item("sambito").ToString)))
            llenarceldasIva()
            txtsalidas.Text = Reemplazardecimales(myData.Rows(0).Item("ssalidasx").ToString)
            txtcostosalidas.Text = Reemplazardecimales(myData.Rows(0).Item("stotalsalidas").ToString)
            txthoysale.Text = Reemplazardecimales(myData.Rows(0).Item("shoy").ToString)
            ' The daily totals are shown with two decimals; for example, 12.5 becomes "12.50".
            txthoytotal.Text = Format(CDbl(Reemplazardecimales(myData.Rows(0).Item("stotalhoy").ToString)), "0.00")

            lblhoyentra.Text = Reemplazardecimales(myData.Rows(0).Item("sehoy").ToString)
            lblhoyentratotal.Text = Format(CDbl(Reemplazardecimales(myData.Rows(0).Item("setotalhoy").ToString)), "0.00")

            lblutimafecha.Text = myData.Rows(0).Item("sfechav").ToString

            ModificarYAgregarToolStripMenuItem.Enabled = True
            IEstadistica(True)
            CalcularVmonedas()

        Else
            txtcode.Text = ""
            txtdescribe.Text = ""
            txtdepartamento.Text = ""
            lblelcostofull.Text = "0"
            txtcostfact.Text = 0
            txtprcosto1.Text = 0
            txtprcosto2.Text = 0
            lblprcosto1.Text = 0
            lblprcosto2.Text = 0
            ' Passing 0 selects the default text of each lookup; for printing that is "Sin
            ' Impresión".
            cmbmonedappal.Text = DevMonedaPVPSTR(0)

            txtprecio1.Text = "0"
            txtprecio2.Text = "0"
            txtpr1.Text = "0"
            txtpr2.Text = "0"
            cmbiva.Text = ""
            cmbimpresion.Text = DevComandaSTR(0)
            cmbambito.Text = DevAmbitoSTR(0)
            txtsalidas.Text = "0"
            txtcostosalidas.Text = "0"
            txtcostorealvendido.Text = "0"
            txthoysale.Text = "0"
            txthoytotal.Text = "0"

            ModificarYAgregarToolStripMenuItem.Enabled = False
            IEstadistica(False)
            CalcularVmonedas()
        End If
    End Sub

    ''' <summary>
    ''' Maps the stored printer number to its label: 1 to 5 give Impresora A to E. Any other value,
    ''' including 0 and negative numbers, gives "Sin Impresión".
    ''' </summary>
    Function DevComandaSTR(ByVal cipo As Integer) As String
        If cipo = 1 Then
            Return "Impresora A"
        ElseIf cipo = 2 Then
            Return "Impresora B"
        ElseIf cipo = 3 Then
            Return "Impresora C"
        ElseIf cipo = 4 Then
            Return "Impresora D"
        ElseIf cipo = 5 Then
            Return "Impresora E"
        Else
            Return "Sin Impresión"
        End If
    End Function


End Class
