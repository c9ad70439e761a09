' Builds an HTML quote page from the form's header fields, the db1 grid and the totals labels, and
' runs the quote's menu actions. Sending relies on pagina_PDF writing a PDF under RLocaL and then
' fills the enviarcorreo dialog. Converting replays each grid row into the ventas form as a quick
' sale. Saved quotes are .ste files under RGlobaL & Empfolder & "Presupuestos\": mostrarFiles
' lists them in ListBox1, and the buttons t1 to t4 or the number box pick a number for
' AbrirPresupuesto to load, after which autosumaFac recomputes the totals.
Imports System.IO
Imports System.Text

Partial Public Class Presupuestos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the quote as a single HTML document to Ruta_WEB. The whole page is built in memory
    ''' first and written with one PrintLine, so the file gets content only if every step succeeds.
    ''' The column headers use Mone, while the three total rows use the moned argument.
    ''' </summary>
    Private Sub pagina_webPr(ByVal Ruta_WEB As String, ByVal moned As String)
        'Con esta funcion se genera el presupuesto EN FORMATO HTML 
        'RECIBE COMO VALORES: Ruta_WEB=Ruta En donde se guardara la PAGINA WEB
        '                     moned=Moneda de los totales

        Dim TxtPagina As StringBuilder 'SE DECLARA EN ESTA VARIABLE SB OSEA TEXTO LARGO O STRINGBUILDER



        ' An empty path makes the call do nothing, with no message and no file.
        If Ruta_WEB = "" Then
        Else
            Try
                TxtPagina = New StringBuilder 'INSTANCIA VARIABLE

                ' Uses the fixed file number 1. Both the success path and the Catch close it, so a
                ' later call can open number 1 again.
                FileOpen(1, Ruta_WEB, OpenMode.Output) 'APERTURA UN ARCHIVO Y TIPO DE ARCHIVO


                'AQUI COMIENZA A CREAR EL CONTENIDO DE LA PAGINA WEB

                TxtPagina.Append("<html>")
                TxtPagina.Append("<head>")
                ' The page declares iso-8859-1, which matters for the accented letters in the
                ' company data and the item descriptions.
                TxtPagina.Append("<meta http-equiv=""Content-Type"" content=""text/html; charset=iso-8859-1"">")

                ' The quote number in lblpedido appears twice: in the browser title here and in
                ' the "Presupuesto N" cell further down.
                TxtPagina.Append("<title>Presupuesto " & (Me.lblpedido.Text) & "</title>")
                TxtPagina.Append("</head>")
                TxtPagina.Append("<body>")

                TxtPagina.Append("<table border=""1"" cellspacing=""1"" width=""75%"" id=""AutoNumber1"" style=""border-width: 0"" height=""84"">")
                TxtPagina.Append("<tr>")
                TxtPagina.Append("<td width=""100%"" style=""border-style: none; border-width: medium"" height=""29"">")
                ' The first table holds the company block in this order: name, RIF, address and
                ' phone, one row each.
                TxtPagina.Append("<b><font face=""Arial"" size=""4"">" & NombreEmpresa.ToString & "</font></b></td>")
                TxtPagina.Append("</tr>")
                TxtPagina.Append("<tr>")
                TxtPagina.Append("<td width=""100%"" style=""border-style: none; border-width: medium"" height=""17"">")
                TxtPagina.Append("<font face=""Arial"">" & RifEmpresa.ToString & "</font></td>")
                TxtPagina.Append("</tr>")
                TxtPagina.Append("<tr>")
                TxtPagina.Append("<td width=""100%"" style=""border-style: none; border-width: medium"" height=""17"">")
                TxtPagina.Append(DirEmpresa.ToString & "</td>")
                TxtPagina.Append("</tr>")
                TxtPagina.Append("<tr>")
                TxtPagina.Append("<td width=""100%"" style=""border-style: none; border-width: medium"" height=""23"">")
                TxtPagina.Append("Tele. " & TelEmpresa.ToString & "</td>")
                TxtPagina.Append("</tr>")
                TxtPagina.Append(" </tr>")
                TxtPagina.Append("</table>")

                ' The second table puts the customer fields tx1, tx2 and tx3 on the left, and the
                ' date from main.lblfecaja, a fixed caption and the quote number on the right.
                TxtPagina.Append("<table border=""1"" cellspacing=""1"" width=""75%"" id=""AutoNumber2"" style=""border-right-width:0; border-top-width:0; border-bottom-width:0"" height=""85"">")
                TxtPagina.Append("<tr>")
                TxtPagina.Append(" <td width=""71%"" style=""border-left-style:solid; border-left-width:1; border-right-style:solid; border-right-width:1; border-top-style:solid; border-top-width:1; border-bottom-style:none; border-bottom-width:medium"" height=""33"" align=""left"">")
                ' tx1 and tx2 are upper-cased with UCase before they are inserted.
                TxtPagina.Append("<p><b><font face=""Arial Narrow"" size=""2"">" & UCase(tx1.Text) & "</font></b></td>")
                TxtPagina.Append("<td width=""29%"" style=""border-right-style:none; border-right-width:medium; border-top-style:none; border-top-width:medium; border-bottom-style:none; border-bottom-width:medium"" height=""33"" align=""right"">")
                TxtPagina.Append(main.lblfecaja.Text & "</td>")
                TxtPagina.Append("</tr>")
                TxtPagina.Append("<tr>")
                TxtPagina.Append("<td width=""71%"" style=""border-left-style:solid; border-left-width:1; border-right-style:solid; border-right-width:1; border-top-style:none; border-top-width:medium; border-bottom-style:none; border-bottom-width:medium"" align=""left"" height=""17"">")
                TxtPagina.Append("<font face=""Arial Narrow"" size=""1"">" & UCase(tx2.Text) & "</font></td>")
                TxtPagina.Append("<td width=""29%"" style=""border-right-style:none; border-right-width:medium; border-top-style:none; border-top-width:medium; border-bottom-style:none; border-bottom-width:medium"" align=""right"" height=""17"">")
                TxtPagina.Append(" Web Format DordaBex </td>")
                TxtPagina.Append("</tr>")
                TxtPagina.Append("<tr>")
                TxtPagina.Append(" <td width=""71%"" style=""border-left-style:solid; border-left-width:1; border-right-style:solid; border-right-width:1; border-top-style:none; border-top-width:medium; border-bottom-style:solid; border-bottom-width:1"" align=""left"" height=""20"">")
                ' Strings.Left keeps at most 80 characters of tx3. A 100-character text loses its
                ' last 20, and a shorter one is kept whole.
                TxtPagina.Append(" <b><font face=""Arial Narrow"" size=""1"">" & Strings.Left(tx3.Text, 80) & "</font></b></td>")
                TxtPagina.Append("<td width=""29%"" style=""border-right-style:none; border-right-width:medium; border-top-style:none; border-top-width:medium; border-bottom-style:none; border-bottom-width:medium"" align=""right"" height=""20"">")
                TxtPagina.Append("<b><font face=""Arial Narrow"" size=""4"">Presupuesto N " & lblpedido.Text & "</font></b></td>")
                TxtPagina.Append("</tr>")
                TxtPagina.Append("</table>")

                TxtPagina.Append("<p>&nbsp;</p>")
                ' The third table is the detail. Its header labels the db1 columns 0 to 5 as Cant,
                ' codigo, Descripcion, Precio, Total and IVA, in that order.
                TxtPagina.Append("<table border=""1"" cellspacing=""1"" width=""75%"" id=""AutoNumber3"" style=""border-width: 0"">")
                TxtPagina.Append("<tr>")
                TxtPagina.Append("<td width=""10%"" style=""border-style: none; border-width: medium""><b>")
                TxtPagina.Append("<font size=""2"" face=""Arial Narrow"">Cant</font></b></td>")
                TxtPagina.Append("<td width=""14%"" style=""border-style: none; border-width: medium""><b>")
                TxtPagina.Append("<font size=""2"" face=""Arial Narrow"">codigo</font></b></td>")
                TxtPagina.Append("<td width=""43%"" style=""border-style: none; border-width: medium""><b>")
                TxtPagina.Append("<font size=""2"" face=""Arial Narrow"">Descripcion</font></b></td>")
                TxtPagina.Append("<td width=""15%"" style=""border-style: none; border-width: medium"" align=""right"">")
                TxtPagina.Append("<b><font size=""2"" face=""Arial Narrow"">Precio " & Mone.ToString & "</font></b></td>")
                TxtPagina.Append("<td width=""18%"" style=""border-style: none; border-width: medium"" align=""right"">")
                TxtPagina.Append("<b><font size=""2"" face=""Arial Narrow"">Total" & Mone.ToString & "</font><font size=""2"" face=""Arial Narrow""> </font></b></td>")
                TxtPagina.Append("<td width=""4%"" style=""border-style: none; border-width: medium"" align=""right"">")
                TxtPagina.Append("<font face=""Arial Narrow"" size=""2"">IVA</font></td>")
                TxtPagina.Append("</tr>")

                'INICIO A RECORRER EN EL BUCLE PARA OBTENER TODOS LOS CAMPOS DE LA TABLA DETALLE
                For a As Integer = 0 To Me.db1.RowCount - 1
                    TxtPagina.Append("<tr>")
                    TxtPagina.Append("<td width=""10%"" style=""border-style: none; border-width: medium"">")
                    ' Columns 0, 1, 2 and 5 are concatenated as they are. A Nothing cell becomes
                    ' an empty cell, and the text is not HTML-escaped.
                    TxtPagina.Append("<font face=""Arial Narrow"" size=""2"">" & db1(0, a).Value & "</font></td>")
                    TxtPagina.Append("<td width=""14%"" style=""border-style: none; border-width: medium"">")
                    TxtPagina.Append("<font face=""Arial Narrow"" size=""2"">" & db1(1, a).Value & "</font></td>")
                    TxtPagina.Append("<td width=""43%"" style=""border-style: none; border-width: medium"">")
                    TxtPagina.Append("<font face=""Arial Narrow"" size=""2"">" & db1(2, a).Value & "</font></td>")
                    TxtPagina.Append("<td width=""15%"" style=""border-style: none; border-width: medium"" align=""right"">")
                    ' Price and total go through CDbl, so an empty or non-numeric cell throws. The
                    ' Catch reports it and nothing is printed, which leaves the file empty as
                    ' FileOpen created it. "#,##0.00" groups thousands and keeps two decimals:
                    ' 1234.5 becomes 1,234.50 under a culture that uses comma and point.
                    TxtPagina.Append("<font face=""Arial Narrow"" size=""2"">" & Format(CDbl(db1(3, a).Value), "#,##0.00") & "</font></td>")
                    TxtPagina.Append("<td width=""18%"" style=""border-style: none; border-width: medium"" align=""right"">")
                    TxtPagina.Append("<font face=""Arial Narrow"" size=""2"">" & Format(CDbl(db1(4, a).Value), "#,##0.00") & "</font></td>")
                    TxtPagina.Append("<td width=""4%"" style=""border-style: none; border-width: medium"" align=""right"">")
                    TxtPagina.Append("<font face=""Arial Narrow"" size=""2"">" & db1(5, a).Value & "</font></td>")
                    TxtPagina.Append("</tr>")

                Next 'FIN DE RECORRER EN EL BUCLE PARA OBTENER TODOS LOS CAMPOS DE LA TABLA DETALLE

                TxtPagina.Append("</table>")

                TxtPagina.Append("<p>&nbsp;</p>")
                ' The fourth table holds the totals. Each row leaves the left 67% empty so that
                ' label and amount line up under the Precio and Total columns.
                TxtPagina.Append("<table border=""1"" cellspacing=""1"" width=""75%"" id=""AutoNumber4"" style=""border-width: 0"">")

                'totales y tasas

                TxtPagina.Append("<tr>")
                TxtPagina.Append("<td width=""67%"" style=""border-style: none; border-width: medium"">&nbsp;</td>")
                TxtPagina.Append("<td width=""15%"" style=""border-style: none; border-width: medium"" align=""right"">")
                TxtPagina.Append("<b><font face=""Arial Narrow"" size=""2"">Sub - Total " & moned & "</font></b></td>")
                TxtPagina.Append("<td width=""18%"" style=""border-style: none; border-width: medium"" align=""right"">")
                ' The subtotal, tax and total labels are parsed with CDbl. An empty or non-numeric
                ' label throws into the Catch, just like a bad grid cell.
                TxtPagina.Append("<b><font size=""2"" face=""Arial Narrow"">" & Format(CDbl(LBLSUBtotal.Text), "#,##0.00") & "</font></b></td>")
                TxtPagina.Append("</tr>")

                TxtPagina.Append("<tr>")
                TxtPagina.Append("<td width=""67%"" style=""border-style: none; border-width: medium"">&nbsp;</td>")
                TxtPagina.Append("<td width=""15%"" style=""border-style: none; border-width: medium"" align=""right"">")
                ' The tax caption joins IVApais, the trimmed rate from lbliva, a percent sign and
                ' moned. For example, a rate of "16" gives "<IVApais> 16 % <moned>".
                TxtPagina.Append("<b><font face=""Arial Narrow"" size=""2"">" & IVApais.ToString & " " & Trim(lbliva.Text) & " % " & moned & "</font></b></td>")
                TxtPagina.Append("<td width=""18%"" style=""border-style: none; border-width: medium"" align=""right"">")
                TxtPagina.Append("<b><font face=""Arial Narrow"" size=""2"">" & Format(CDbl(lblimpuestos.Text), "#,##0.00") & "</font></b></td>")
                TxtPagina.Append("</tr>")


                TxtPagina.Append("<tr>")
                TxtPagina.Append("<td width=""67%"" style=""border-style: none; border-width: medium"">&nbsp;</td>")
                TxtPagina.Append("<td width=""15%"" style=""border-style: none; border-width: medium"" align=""right"">")
                TxtPagina.Append("<b><font face=""Arial Narrow"" size=""4"">Total " & moned & "</font></b></td>")
                TxtPagina.Append("<td width=""18%"" style=""border-style: none; border-width: medium"" align=""right"">")
                TxtPagina.Append("<b><font face=""Arial Narrow"" size=""4"">" & Format(CDbl(lbltotalventa.Text), "#,##0.00") & "</font></b></td>")
                TxtPagina.Append("</tr>")

                TxtPagina.Append("</table>")

                TxtPagina.Append("<p>&nbsp;</p>")
                TxtPagina.Append("<p>&nbsp;</p>")
                TxtPagina.Append("<p>&nbsp;</p>")
                TxtPagina.Append(" </body>")
                TxtPagina.Append(" </html>")
                ' PrintLine writes the whole page as one line followed by a line break.
                PrintLine(1, TxtPagina.ToString())

                FileClose(1) 'CIERRO EL ARCHIVO ABIERTO
            Catch ex As Exception
                FileClose(1)
                ' Any failure is shown to the user with the exception message and is not rethrown.
                MsgBox("¡Imposible exportar información!" + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, "Exportar")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Needs at least one grid row and a saved quote. Val of an empty or non-numeric lblpedido is
    ''' 0, which counts as unsaved.
    ''' </summary>
    Private Sub EnviarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarToolStripMenuItem.Click
        If db1.RowCount = 0 Then Exit Sub
        If Val(Me.lblpedido.Text) = 0 Then
            MsgBox("¡Debe guardar el Presupuesto antes de ejecutar esta Operación!", MsgBoxStyle.Exclamation, "Pedido sin número")
            Exit Sub
        End If

        ' The PDF path is RLocaL & "Presupuesto " & number & ".pdf", so quote 15 gives
        ' "Presupuesto 15.pdf". The same expression is rebuilt for the existence check and the
        ' attachment box, so all three must stay identical.
        pagina_PDF(RLocaL & "Presupuesto " & Me.lblpedido.Text & ".pdf")
        ' Success is judged only by the file being present afterwards. A PDF left over from an
        ' earlier run of the same number also passes this check.
        If My.Computer.FileSystem.FileExists(RLocaL & "Presupuesto " & Me.lblpedido.Text & ".pdf") = True Then
            ' In VB, a string compared with Nothing equals the empty string. An empty lblemail
            ' therefore leaves whatever recipient the dialog already holds.
            If Not Me.lblemail.Text = Nothing Then
                enviarcorreo.txtrecip.Text = Me.lblemail.Text
            End If

            enviarcorreo.TextBox1.Text = "Presupuesto de " & NombreEmpresa.ToString
            enviarcorreo.TextBox2.Text = RLocaL & "Presupuesto " & Me.lblpedido.Text & ".pdf"
            ' The message body puts the quote number, company name, RIF, phone and MensajeOrden on
            ' separate lines.
            enviarcorreo.TextBox3.Text = "Envio de presupuesto " & Me.lblpedido.Text & vbNewLine & NombreEmpresa.ToString & vbNewLine & RifEmpresa.ToString & vbNewLine & TelEmpresa.ToString & vbNewLine & MensajeOrden.ToString
            enviarcorreo.txtrecip.Focus()
            ' ShowDialog blocks until the mail dialog closes.
            enviarcorreo.ShowDialog()

        Else
            MsgBox("Imposible enviar este archivo", MsgBoxStyle.Exclamation, "Error de Datos")
        End If

    End Sub


    ''' <summary>
    ''' Runs the same empty-grid and saved-number checks as sending. It then shows a warning and
    ''' asks Yes/No, and converts only after a Yes.
    ''' </summary>
    Private Sub ConvertirEnPedidoDeVentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertirEnPedidoDeVentaToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then Exit Sub
        If Val(Me.lblpedido.Text) = 0 Then
            MsgBox("¡Debe guardar el Presupuesto antes de ejecutar esta Operación!", MsgBoxStyle.Exclamation, "Pedido sin número")
            Exit Sub
        End If

        MsgBox("¡Algunos valores pueden perderse si no tiene existencia, y pueden ser alterados algunos precios!", MsgBoxStyle.Exclamation, "Advertencia de conversión a venta")

        Dim oi As Short
        ' MsgBox returns a MsgBoxResult, which is stored in a Short and compared with vbNo.
        oi = MsgBox("¿Seguro que desea convertir en pedido de venta?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Convertir a Ventas >")
        If oi = vbNo Then Exit Sub

        convertir()

    End Sub
    Private Sub convertir()
        ' The quote becomes a quick sale, opened as Ventas Rápidas opens it. Each line is entered
        ' again by its code, so the current price and stock apply to it.
        ventas.lblmesname.Text = ""
        ' These labels put ventas into the quick-sale mode with table 0 before AbrirCuentaV is
        ' called with "R".
        ventas.lbltipo.Text = "Rapida"
        ventas.lbltable.Text = "0"
        AbrirCuentaV(True, "R", 0, 0)
        For n As Integer = 0 To db1.Rows.Count - 1
            ventas.txtsearch.Text = db1(1, n).Value
            ' Column 13 selects the lookup. A value of 1 searches services, and anything else,
            ' including an empty cell (Val gives 0), searches sales items. If the lookup returns
            ' False, the row is skipped and its quantity is never entered.
            If If(Val(db1(13, n).Value) = 1, ventas.BuscaporinServicios(ventas.txtsearch.Text), ventas.BuscaporinVentas(ventas.txtsearch.Text)) Then
                ' The quantity from column 0 is typed into txtcant, and EmuleTxtCant then acts as
                ' if it were entered by hand.
                ventas.txtcant.Text = db1(0, n).Value
                ventas.EmuleTxtCant()
            End If
        Next
        ' This form is closed before ventas is shown modally, so the user ends on the sales
        ' screen.
        Me.Close()
        ventas.ShowDialog()
    End Sub

    Private Sub db1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles db1.LostFocus
        ' Leaving db1 resets lblprecioiva to "0".
        lblprecioiva.Text = CStr(0)
    End Sub

    Private Sub Presupuestos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' When the form first appears, the cursor starts in tx2.
        Me.tx2.Focus()
    End Sub


    Private Sub lblemail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lblemail.KeyPress
        ' Enter in the e-mail box moves on to the product search box.
        If e.KeyChar = Chr(13) Then
            txtsearch.Focus()
        End If
    End Sub


    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlfind.Click
        BuscarPresupToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Accepts only backspace, Enter and digits. Any other key is set to Nothing (Chr(0)), which
    ''' swallows it. Enter then runs the same search as the find button.
    ''' </summary>
    Private Sub Txtpedidito_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txtpedidito.KeyPress
        Select Case e.KeyChar
            Case Chr(8), Chr(13), "0"c To "9"c
            Case Else
                e.KeyChar = Nothing
        End Select

        If e.KeyChar = Chr(13) Then
            BuscarPresupToolStripMenuItem.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' elo selects the target quote: 0 is the first ListBox1 entry, 1 is the previous number, 2 is
    ''' the next number and 3 is the last entry. The chosen number is loaded like a typed search.
    ''' ListBox1 holds file names such as "12.ste", and Val reads them as 12.
    ''' </summary>
    Private Function buscapedidospornumer(ByVal elo As Short) As Integer
        Dim ud As Integer

        ' With an empty list the function returns at once and Txtpedidito keeps its value.
        If Me.ListBox1.Items.Count < 1 Then Exit Function
        If elo = 0 Then 'base
            ud = Val(ListBox1.Items(0).ToString)
        ElseIf elo = 1 Then 'disminuir
            ' Stepping only moves when the neighbouring .ste file exists. If the box shows 12 and
            ' 11.ste is missing, it stays at 12 even when 10.ste exists, so gaps stop the
            ' navigation.
            ud = Val(Me.Txtpedidito.Text) - 1
            'verificar en listbox
            If Not My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Presupuestos\" & ud & ".ste") Then
                ud = Val(Txtpedidito.Text)
            End If
        ElseIf elo = 2 Then 'Aumentar
            ud = Val(Me.Txtpedidito.Text) + 1
            If Not My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Presupuestos\" & ud & ".ste") Then
                ud = Val(Txtpedidito.Text)
            End If
        ElseIf elo = 3 Then 'ultimo
            ' "Last" means the final entry in the order that mostrarFiles sorted the list, not
            ' necessarily the highest number.
            ud = Val(ListBox1.Items(Val(ListBox1.Items.Count - 1)).ToString)
        End If

        Txtpedidito.Text = Val(ud)

        ' A result of 0, for example from a file name that does not start with digits, loads
        ' nothing.
        If Txtpedidito.Text = 0 Then Exit Function
        ' The False argument is passed as given. On success the status, window title and totals
        ' are refreshed in the same order as in the other load paths.
        If AbrirPresupuesto(Val(Me.Txtpedidito.Text), False) = True Then
            lblestado.Text = "Presupuesto Existente"
            Me.Text = "Presupuesto Existente # " & Txtpedidito.Text
            autosumaFac()
        End If

    End Function

    ''' <summary>
    ''' Rebuilds ListBox1 from the .ste files in the quotes folder, creating the folder if needed.
    ''' When the number box is empty or 0, it also loads the last listed quote.
    ''' </summary>
    Public Sub mostrarFiles()
        Me.ListBox1.Items.Clear()

        Try
            If My.Computer.FileSystem.DirectoryExists(RGlobaL & Empfolder & "Presupuestos\") = False Then
                My.Computer.FileSystem.CreateDirectory(RGlobaL & Empfolder & "Presupuestos\")
            End If
            Dim Pics As String() = Directory.GetFiles(RGlobaL & Empfolder & "Presupuestos\", "*.ste")
            ' The order comes from FileInfoComparer, and "last" in the navigation depends on it.
            Array.Sort(Pics, New FileInfoComparer)

            Dim mFile As FileInfo
            ' For an empty folder, LBound is 0 and UBound is -1, so the loop does not run.
            For i As Integer = LBound(Pics) To UBound(Pics)
                mFile = My.Computer.FileSystem.GetFileInfo(Pics(i))
                ListBox1.Items.Add(mFile.Name)
            Next

            ' A number already in Txtpedidito is kept, so calling this again does not replace the
            ' quote on screen.
            If Me.ListBox1.Items.Count > 0 And Val(Txtpedidito.Text) = 0 Then
                Me.Txtpedidito.Text = Val(ListBox1.Items(Val(ListBox1.Items.Count - 1)).ToString)

                If AbrirPresupuesto(Val(Me.Txtpedidito.Text), False) = True Then
                    lblestado.Text = "Presupuesto Existente"
                    Me.Text = "Presupuesto Existente # " & Txtpedidito.Text
                    autosumaFac()
                    txtsearch.Focus()
                End If

            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Enables or disables the four navigation buttons, the number box and the find button
    ''' together.
    ''' </summary>
    Public Sub lockpanel(ByVal fc As Boolean)

        t1.Enabled = fc
        t2.Enabled = fc
        t3.Enabled = fc
        t4.Enabled = fc
        Txtpedidito.Enabled = fc
        tlfind.Enabled = fc

    End Sub
    ''' <summary>
    ''' Makes lblestado blink for 8 ticks, using Tag as the counter. On the first tick Tag is
    ''' Nothing and CInt gives 0. The colour alternates red, blue, red and so on.
    ''' </summary>
    Private Sub tmrestado_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrestado.Tick
        Me.lblestado.Text = "Almacenado Satisfactoriamente"

        If lblestado.ForeColor = Color.Red Then
            lblestado.ForeColor = Color.Blue
        Else
            lblestado.ForeColor = Color.Red
        End If
        tmrestado.Tag = CInt(tmrestado.Tag) + 1
        ' After the eighth tick the colour returns to black, the timer stops and Tag goes back to
        ' 0, so the next Enabled = True starts a new full cycle.
        If tmrestado.Tag = 8 Then
            Me.lblestado.ForeColor = Color.Black
            tmrestado.Enabled = False
            tmrestado.Tag = 0
        End If
    End Sub

    Private Sub BuscarPresupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarPresupToolStripMenuItem.Click
        ' A blank or 0 number does nothing, matching the check in buscapedidospornumer.
        If Val(Txtpedidito.Text) = 0 Then Exit Sub

        If AbrirPresupuesto(Val(Me.Txtpedidito.Text), False) = True Then
            lblestado.Text = "Presupuesto Existente"
            Me.Text = "Presupuesto Existente # " & Txtpedidito.Text
            autosumaFac()
            txtsearch.Focus()
        End If
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t1.Click
        buscapedidospornumer(0)
    End Sub

    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t4.Click
        buscapedidospornumer(3)
    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t2.Click
        buscapedidospornumer(1)
    End Sub

    ''' <summary>
    ''' Maps 0 to Tipo 1, 1 to Tipo 2 and any other value to Tipo 3, and keeps exactly one of the
    ''' three menu items checked.
    ''' </summary>
    Private Sub selTipoPres(ByVal modeloa As Short)
        If modeloa = 0 Then
            Me.lblmodelo.Text = "Tipo 1"
            Tipo1ToolStripMenuItem.Checked = True
            Tipo2ToolStripMenuItem.Checked = False
            Tipo3ToolStripMenuItem.Checked = False
        ElseIf modeloa = 1 Then
            Me.lblmodelo.Text = "Tipo 2"
            Tipo2ToolStripMenuItem.Checked = True
            Tipo1ToolStripMenuItem.Checked = False
            Tipo3ToolStripMenuItem.Checked = False
        Else
            Me.lblmodelo.Text = "Tipo 3"
            Tipo3ToolStripMenuItem.Checked = True
            Tipo2ToolStripMenuItem.Checked = False
            Tipo1ToolStripMenuItem.Checked = False
        End If
    End Sub
    Private Sub Tipo1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tipo1ToolStripMenuItem.Click
        selTipoPres(0)
    End Sub

    Private Sub Tipo2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tipo2ToolStripMenuItem.Click
        selTipoPres(1)
    End Sub

    Private Sub Tipo3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tipo3ToolStripMenuItem.Click
        ' Passes 3, which reaches the Else branch and selects Tipo 3.
        selTipoPres(3)
    End Sub

    Private Sub ExistenciaLocalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExistenciaLocalToolStripMenuItem.Click
        ' The stock location cannot change while px1 holds text. lblubica then becomes 0 for local
        ' stock or 1 for deposit 1.
        If px1.Text <> Nothing Then
            MsgBox("¡No puede cambiar la Ubicación de Existenncias mientras tenga seleccionado un Producto!", MsgBoxStyle.Information, "Alternar Ubicaciones")
            Exit Sub
        End If

        Label33.Text = "Existencia"
        lblubica.Text = 0
        ExistenciaLocalToolStripMenuItem.Checked = True
        Deposito1ToolStripMenuItem.Checked = False
    End Sub

    Private Sub Deposito1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Deposito1ToolStripMenuItem.Click
        If px1.Text <> Nothing Then
            MsgBox("¡No puede cambiar la Ubicación de Existenncias mientras tenga seleccionado un Producto!", MsgBoxStyle.Information, "Alternar Ubicaciones")
            Exit Sub
        End If
        Label33.Text = "Dep. 1"
        lblubica.Text = 1
        ExistenciaLocalToolStripMenuItem.Checked = False
        Deposito1ToolStripMenuItem.Checked = True
    End Sub

    Private Sub CambiarDeProductosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiarDeProductosToolStripMenuItem.Click

        ' Switches between products and services. Any lbltipe1 value other than "Productos" counts
        ' as services and is switched back to products.
        If lbltipe1.Text = "Productos" Then
            lbltipe1.Text = "Servicios"
            txtsearch.Clear()
            px1.ReadOnly = False
            pxtipo.Text = "UNI"
            CheckBox2.Enabled = False
            pxiva.Enabled = True
            ' In services mode the tax code starts as EXENTO when IsContribuyente is False, and as
            ' IVA1 otherwise.
            If IsContribuyente = False Then
                pxiva.Text = "EXENTO"
            Else
                pxiva.Text = "IVA1"
            End If
            BlanquearAqui()
            px1.Focus()
        Else
            CheckBox2.Enabled = True
            lbltipe1.Text = "Productos"
            pxiva.Enabled = False
            px1.ReadOnly = True
            BlanquearAqui()
            txtsearch.Focus()
        End If

    End Sub

    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        If db1.Rows.Count = 0 Then Exit Sub
        ' Clearing every row requires autosumaFac to run again so that the totals drop to zero.
        db1.Rows.Clear()
        autosumaFac()

    End Sub

    Private Sub t3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t3.Click
        buscapedidospornumer(2)
    End Sub

    Private Sub btndevol1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndevol1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        ' Removes the row at slrow, and then autosumaFac recomputes the totals.
        db1.Rows.RemoveAt(slrow)
        autosumaFac()
    End Sub

    Private Sub ToolStripButton2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ModificarProductoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub PredefinirBusquedaPorReferenciaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredefinirBusquedaPorReferenciaToolStripMenuItem.Click
        ' Each click toggles the check mark and switches the search label between "Código" and
        ' "Ref...".
        If PredefinirBusquedaPorReferenciaToolStripMenuItem.CheckState = CheckState.Checked Then
            PredefinirBusquedaPorReferenciaToolStripMenuItem.CheckState = CheckState.Unchecked
            Label1.Text = "Código"
        Else
            PredefinirBusquedaPorReferenciaToolStripMenuItem.CheckState = CheckState.Checked
            Label1.Text = "Ref..."
        End If
    End Sub

End Class
