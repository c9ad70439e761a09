' Builds the table, bar and delivery button grids inside three TableLayoutPanels and sends each
' click to the matching sale flow. Columns are sized by percentage, rows get a fixed height, and
' the row count comes from GetSizeMes. Every place click, like the quick-sale menu, first passes
' the same checks: not a remote company, an operator started when one is required, and a day state
' other than "Finalizado". The click then either only informs (detallelugar = 1), refuses when
' CheckTableOn reports the place busy, or fills the ventas labels, calls AbrirCuentaV and shows
' ventas modally. UpdateHere loads that day state from diario1, and EN_Uso writes or removes the
' npide row for a place, then repaints the markers through ARojos.
Imports MySql.Data.MySqlClient

Partial Public Class main
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
    ''' <summary>
    ''' Table buttons indexed by table number from 1; slot 0 is never filled because the array is
    ''' sized 0 To MaxMesas.
    ''' </summary>
    Private Nupud() As Button
    ''' <summary>
    ''' Scratch reference to the button being built in the loop; after the loop it points at the
    ''' last table button.
    ''' </summary>
    Private Nupp As Button

    ''' <summary>
    ''' Bar buttons, indexed by bar number from 1 in the same way as Nupud.
    ''' </summary>
    Private eNupud() As Button
    Private eNupp As Button

    ''' <summary>
    ''' Delivery buttons, indexed by delivery number from 1; CrearDelivery fills them.
    ''' </summary>
    Private BtnDelivery() As Button
    Private aNupp As Button

    ''' <summary>
    ''' When it equals 1, the table, bar and delivery paths call SoloInforma with the place letter
    ''' and number and return without opening an account.
    ''' </summary>
    Private detallelugar As Integer
#End Region

#Region "Codigo fuente"
    ''' <summary>
    ''' Rebuilds the grids in tl1 and tl2 from CantColMesas, MaxMesas, MaxBarras and AltoLinMesa.
    ''' Each column gets 99 / CantColMesas percent, so 4 columns give 24.75% each and 99% in total.
    ''' </summary>
    Public Sub CrearMesasYBarras()
        Dim AnchoColMesaPorc, AltoLinMesaAbs As Single
        Dim LinMax As Integer
        '///mesas
        '=================================================================
        '=================================================================
        'calculando alturas y anchos
        AnchoColMesaPorc = 99 / CantColMesas
        ' Styles are cleared before new ones are added, so a repeated call does not stack extra
        ' rows and columns.
        tl1.RowStyles.Clear()
        tl1.ColumnStyles.Clear()
        tl1.ColumnCount = CantColMesas
        For k As Integer = 0 To CantColMesas - 1
            tl1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, AnchoColMesaPorc))
        Next

        ' Enough rows to hold every table at CantColMesas per row, e.g. 10 tables in 4 columns
        ' need 3 rows.
        LinMax = GetSizeMes(CantColMesas, MaxMesas)
        AltoLinMesaAbs = AltoLinMesa
        tl1.RowCount = LinMax
        For k As Integer = 0 To LinMax - 1
            tl1.RowStyles.Add(New RowStyle(SizeType.Absolute, AltoLinMesaAbs))
        Next

        ' ReDim replaces both arrays with new empty ones. The bar array is sized here, before any
        ' bar button is created further down.
        ReDim Nupud(0 To MaxMesas)
        ReDim eNupud(0 To MaxBarras)
        '=================================================================
        '=================================================================
        'creando control
        For k As Integer = 1 To MaxMesas
            Nupp = New Button
            ' Setting Parent adds the button to the panel's controls, so the table layout puts it
            ' in the next free cell in creation order.
            Nupp.Parent = tl1
            ' The caption is the table number, and Nupp_Click reads Text back to choose the table,
            ' so changing this caption changes which table opens.
            Nupp.Text = k
            Nupp.Top = (k - 1) * 30
            Nupp.Dock = DockStyle.Fill
            Nupp.BackgroundImage = My.Resources.Resources.button_tables
            Nupp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Nupp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Nupp.Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)
            Nupp.ForeColor = Color.WhiteSmoke
            Nupp.Visible = True
            ' The Tag keeps the number as a string; only the delivery handler reads Tag, while the
            ' table and bar handlers read Text.
            Nupp.Tag = CStr(k)
            AddHandler Nupp.Click, AddressOf Nupp_Click
            Nupud(k) = Nupp
        Next
        '=================================================================
        '=================================================================
        'barras
        '=================================================================
        '=================================================================
        AnchoColMesaPorc = 99 / CantColMesas
        tl2.RowStyles.Clear()
        tl2.ColumnStyles.Clear()
        tl2.ColumnCount = CantColMesas
        For k As Integer = 0 To CantColMesas - 1
            tl2.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, AnchoColMesaPorc))
        Next

        ' The bar grid reuses the table column count and row height, but takes its row count from
        ' MaxBarras.
        LinMax = GetSizeMes(CantColMesas, MaxBarras)
        AltoLinMesaAbs = AltoLinMesa
        tl2.RowCount = LinMax
        For k As Integer = 0 To LinMax - 1
            tl2.RowStyles.Add(New RowStyle(SizeType.Absolute, AltoLinMesaAbs))
        Next
        '=================================================================
        '=================================================================
        'creando control
        For k As Integer = 1 To MaxBarras
            eNupp = New Button
            eNupp.Parent = tl2
            ' As with tables, eNupp_Click passes this caption to MandaBarra as the bar number.
            eNupp.Text = k
            eNupp.Top = (k - 1) * 30
            eNupp.Dock = DockStyle.Fill
            eNupp.Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)
            eNupp.BackgroundImage = My.Resources.Resources.button_bar
            eNupp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            eNupp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            eNupp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
            eNupp.ForeColor = Color.Gray
            eNupp.Visible = True
            eNupp.Tag = CStr(k)
            AddHandler eNupp.Click, AddressOf eNupp_Click
            eNupud(k) = eNupp

        Next
        '=================================================================
        '=================================================================
    End Sub
    ''' <summary>
    ''' Ceiling division of itope by imax. "/" gives a Double, and storing it in an Integer rounds
    ''' half to even, so 10 / 4 = 2.5 becomes 2; then 2 * 4 = 8 &lt; 10 raises it to 3. For 11 / 4 =
    ''' 2.75 the result rounds to 3, and 3 * 4 = 12 is not below 11, so it stays 3. An imax of 0
    ''' gives an infinite quotient, which cannot be converted to Integer.
    ''' </summary>
    Friend Function GetSizeMes(ByVal imax As Integer, ByVal itope As Integer) As Integer
        Dim result As Integer
        result = itope / imax
        If result * imax < itope Then result += 1
        Return result
    End Function
    ''' <summary>
    ''' Builds the delivery grid in tbldelivery the same way as the table grid. These buttons get no
    ''' caption, so aNupp_Click finds the delivery number through Tag.
    ''' </summary>
    Public Sub CrearDelivery()
        Dim AnchoColMesaPorc, AltoLinMesaAbs As Single
        Dim LinMax As Integer
        '' delivery

        ReDim BtnDelivery(0 To MaxDelivery)
        AnchoColMesaPorc = 99 / CantColMesas
        tbldelivery.RowStyles.Clear()
        tbldelivery.ColumnStyles.Clear()
        tbldelivery.ColumnCount = CantColMesas
        For k As Integer = 0 To CantColMesas - 1
            tbldelivery.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, AnchoColMesaPorc))
        Next

        LinMax = GetSizeMes(CantColMesas, MaxDelivery)
        AltoLinMesaAbs = AltoLinMesa
        tbldelivery.RowCount = LinMax
        For k As Integer = 0 To LinMax - 1
            tbldelivery.RowStyles.Add(New RowStyle(SizeType.Absolute, AltoLinMesaAbs))
        Next

        ' Delivery buttons are numbered 1 to MaxDelivery, and that number is stored only in Tag.
        For k As Integer = 1 To MaxDelivery
            aNupp = New Button
            aNupp.Parent = tbldelivery
            aNupp.Top = (k - 1) * 30
            aNupp.Dock = DockStyle.Fill
            aNupp.Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)
            aNupp.BackgroundImage = My.Resources.Resources.button_delivery
            aNupp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            aNupp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            aNupp.ForeColor = Color.WhiteSmoke
            aNupp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
            aNupp.Visible = True
            aNupp.Tag = CStr(k)
            AddHandler aNupp.Click, AddressOf aNupp_Click
            BtnDelivery(k) = aNupp

        Next
        '=================================================================
        '=================================================================

    End Sub
    ''' <summary>
    ''' Each check in the chain stops the flow when it fails. Only the innermost branch opens a
    ''' table.
    ''' </summary>
    Private Sub Nupp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If WhereIam Then
            MsgBox("¡Función deshabilitada para Empresa Remota!", vbCritical, "No permitido para: " & Ser_localHost)
        Else
            ' "And" evaluates both sides. The operator is demanded only when exOpera is set;
            ' PerformClick then runs the operator menu's own click handler.
            If exOpera And [UsuarioDiario] = Nothing Then
                MsgBox("¡Debe existir un operador iniciado!", vbExclamation + vbOKOnly, "Operador de caja")
                mnuoperador.PerformClick()
            Else
                ' This label is filled by UpdateHere from diario1.destadodia.
                If Me.lblestado.Text = "Finalizado" Then
                    MsgBox("¡Debe iniciar el dia!", vbInformation, "Dia Finalizado")
                Else
                    ' The caption is converted to the Integer parameter of MandaMesa; a caption
                    ' that is not a number would make this conversion throw.
                    MandaMesa(CStr(sender.Text))

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same checks as Nupp_Click, but it goes to MandaBarra with the bar caption.
    ''' </summary>
    Private Sub eNupp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If WhereIam Then
            MsgBox("¡Función deshabilitada para Empresa Remota!", vbCritical, "No permitido para: " & Ser_localHost)
        Else
            If exOpera And [UsuarioDiario] = Nothing Then
                MsgBox("¡Debe existir un operador iniciado!", vbExclamation + vbOKOnly, "Operador de caja")
                mnuoperador.PerformClick()
            Else
                If Me.lblestado.Text = "Finalizado" Then
                    MsgBox("¡Debe iniciar el dia!", vbInformation, "Dia Finalizado")
                Else
                    MandaBarra(CStr(sender.Text))
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Delivery clicks handle their place here directly instead of through a helper like MandaMesa.
    ''' </summary>
    Private Sub aNupp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '///
        If WhereIam Then
            MsgBox("¡Función deshabilitada para Empresa Remota!", vbCritical, "No permitido para: " & Ser_localHost)
        Else
            If exOpera And [UsuarioDiario] = Nothing Then
                MsgBox("¡Debe existir un operador iniciado!", vbExclamation + vbOKOnly, "Operador de caja")
                mnuoperador.PerformClick()
            Else
                If Me.lblestado.Text = "Finalizado" Then
                    MsgBox("¡Debe iniciar el dia!", vbInformation, "Dia Finalizado")
                Else
                    ' Comes from the Tag set in CrearDelivery; Val turns it into the number for
                    ' "D".
                    Dim InuMber As String = sender.Tag
                    If detallelugar = 1 Then
                        SoloInforma("D", Val(InuMber))
                        Exit Sub
                    End If

                    If CheckTableOn("D", Val(InuMber)) Then
                        MsgBox("¡El delivery esta siendo modificado por Otro Equipo!", vbOKOnly + vbExclamation, "Despacho en Edición")
                    Else
                        ventas.lbltipo.[Text] = "Delivery"
                        ventas.lbltable.[Text] = InuMber
                        ventas.lblmesname.Text = ""
                        If yesDeliv Then ventas.lblmiserv.Text = d10

                        ' When AbrirCuentaV returns False, the delivery is treated as new: the
                        ' Delivery dialog opens marked "Nuevo", and ventas is shown only if that
                        ' dialog returns OK. When it returns True, ventas opens at once.
                        Dim resul As Boolean = AbrirCuentaV(True, "D", InuMber, 0)
                        If resul = False Then
                            Delivery.lblestatus.Text = "Nuevo"
                            If Delivery.ShowDialog() = DialogResult.OK Then ventas.ShowDialog()
                        Else
                            ventas.ShowDialog()
                        End If

                    End If
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' The table flow: inform-only mode, the busy check, then opening the account and the sale
    ''' window. The result of AbrirCuentaV is not used here.
    ''' </summary>
    Private Sub MandaMesa(ByVal InuMber As Integer)
        If detallelugar = 1 Then
            SoloInforma("M", InuMber)
            Exit Sub
        End If

        If CheckTableOn("M", InuMber) Then
            MsgBox("¡La mesa esta abierta por Otro Equipo!", vbExclamation + vbOKOnly, "Mesa Abierta")
        Else
            ventas.lblmesname.Text = ""
            ventas.lbltipo.[Text] = "Mesa"
            ventas.lbltable.[Text] = InuMber
            If yesMes Then ventas.lblmiserv.Text = d10
            AbrirCuentaV(True, "M", InuMber, 0)
            ' When ObligaMes is set and NoPedirCard is False, the maximo dialog must leave HRespA
            ' True; otherwise ventas is not shown, although AbrirCuentaV has already run.
            If ObligaMes And NoPedirCard = False Then
                maximo.ShowDialog()
                If HRespA = False Then Exit Sub
            End If
            ventas.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors MandaMesa with the letter "B" and the yesBar flag.
    ''' </summary>
    Private Sub MandaBarra(ByVal InuMber As Integer)
        If detallelugar = 1 Then
            SoloInforma("B", InuMber)
            Exit Sub
        End If

        If CheckTableOn("B", InuMber) Then
            MsgBox("¡La Barra esta abierta por Otro Equipo!", vbExclamation + vbOKOnly, "Barra en Edición")
        Else
            ventas.lblmesname.Text = ""
            ventas.lbltipo.[Text] = "Barra"
            ventas.lbltable.[Text] = InuMber
            If yesBar Then ventas.lblmiserv.Text = d10
            AbrirCuentaV(True, "B", InuMber, 0)
            If ObligaMes And NoPedirCard = False Then
                maximo.ShowDialog()
                If HRespA = False Then Exit Sub
            End If
            ventas.ShowDialog()
        End If

    End Sub
#End Region

#Region "Eventos"
    ''' <summary>
    ''' The same menu item shows the about box when its caption is "Acerca de.."; with any other
    ''' caption it opens roperos for activation.
    ''' </summary>
    Private Sub mnuactivarSofware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuactivarSofware.Click
        '///
        If mnuactivarSofware.Text = "Acerca de.." Then
            about.ShowDialog()
            Exit Sub
        End If
        roperos.Text = "Activar Producto"
        roperos.ShowDialog()
    End Sub
    Private Sub mnusalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Loads the day state, cash date and status message from the first row of diario1 into the
    ''' form labels. When ConectaLe fails, nothing is changed.
    ''' </summary>
    Friend Sub UpdateHere()
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then

        Else

            '================================================================
            ' chequea la existencia de la tabla y los datos principales
            myData = New DataTable
            myCommand.Connection = CoN
            myCommand.CommandText = "select destadodia, fecha1, stranscc FROM diario1;"
            myAdapter.SelectCommand = myCommand

            Try
                myAdapter.Fill(myData)
                ' With no rows, the connection is closed and Reestructurar runs; this path returns
                ' without ending the program.
                If myData.Rows.Count = 0 Then
                    MsgBox("¡Imposible Iniciar este programa en las condiciones actuales! ", vbCritical + vbSystemModal, "Data incorrecta")
                    CN_Close(CoN)
                    Reestructurar()
                    Exit Sub
                End If

                Me.lblestado.Text = Trim(myData.Rows(0)("destadodia").ToString)
                ' The label holds the cash date as text. EN_Uso later writes this same text into
                ' npide.nfecha, so its format reaches the database.
                Me.lblfecaja.Text = CDate(eformatTime(Trim(myData.Rows(0)("fecha1").ToString)))
                Me.lblelmensaje.Text = Trim(myData.Rows(0)("stranscc").ToString)
                If Me.lblelmensaje.Text <> "" Then
                    TopText(Me.lblelmensaje.Text, StatusStrip1, 20000)
                End If

                ' The date is shown in gray when the cash date is today and in red when it is any
                ' other day.
                If CDate(Me.lblfecaja.Text) = Today.Date Then
                    Me.lblfecaja.ForeColor = Color.DarkGray
                Else
                    Me.lblfecaja.ForeColor = Color.Red
                End If

                CN_Close(CoN)

                '=========================================================================
                ' actualiza los accesos del menu de inicio. Refresca Estado
                '=========================================================================
                If Me.lblestado.Text = "Iniciado" Then
                    ' Only "Iniciado" disables opening and enables closing; any other state,
                    ' including "Finalizado", does the reverse.
                    Me.mnuabrir.Enabled = False
                    Me.mnucerrar.Enabled = True
                Else
                    Me.mnuabrir.Enabled = True
                    Me.mnucerrar.Enabled = False
                End If


            Catch ex As Exception
                ' Err.Number reflects the caught exception; 13 is the type-mismatch number a
                ' failed CDate raises. Except for error 5, which returns after Reestructurar,
                ' every error falls through to End and terminates the application.
                If Err.Number = 5 Then
                    MsgBox("¡La Base de Datos está corrupta! " & vbNewLine & "Ejecute una restauración de copia de seguridad previa", vbCritical + vbSystemModal, "Data incorrecta")
                    CN_Close(CoN)
                    Reestructurar()
                    Exit Sub

                ElseIf Err.Number = 13 Then
                    MsgBox("¡La Configuración de Region de Fecha en el Sistema Operativo es incorrecta" & vbNewLine & "¡Debe Personalizar la Fecha en Formato (dd/MM/yyyy)", vbCritical, "Configuración Regional de Fecha")
                Else
                    MsgBox("¡Ha ocurrido un Error grave en la estructura básica de la Base de Datos! ", vbCritical + vbSystemModal, "Data incorrecta")

                End If
                'En cualquier caso cierra el programa.
                End
            End Try

        End If
    End Sub

    Private Sub mnuparametros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuparametros.Click
        ' The count includes this form, so any value above 1 means another window is open.
        Dim nn As Int16 = Val(My.Application.OpenForms.Count)
        If nn > 1 Then
            MsgBox("¡Debe cerrar todas las ventanas Abiertas antes de Ingresar a Configuración!", MsgBoxStyle.Exclamation, "Configuración")
        Else
            ' Several menu items just pass a fixed code number to Seguro with an empty second
            ' argument.
            Seguro(1, "")
        End If
    End Sub
    Private Sub mnuopenbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuopenbox.Click
        Seguro(25, "")
    End Sub
    Private Sub mnuinventarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuinventarios.Click
        Seguro(2, "")
    End Sub
    Private Sub UsuariosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsuariosToolStripMenuItem.Click
        Seguro(3, "")
    End Sub
    ''' <summary>
    ''' Quick sale: the same checks as the place buttons, then account type "R" with number 0 and no
    ''' busy check.
    ''' </summary>
    Private Sub mnuvender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuvender.Click
        If WhereIam Then
            MsgBox("¡Función deshabilitada para Empresa Remota!", vbCritical, "No permitido para: " & Ser_localHost)
        Else

            If exOpera And [UsuarioDiario] = Nothing Then
                MsgBox("¡Debe existir un operador iniciado!", vbExclamation + vbOKOnly, "Operador de caja")
                mnuoperador.PerformClick()
            Else
                If Me.lblestado.Text = "Finalizado" Then
                    MsgBox("¡Debe iniciar el dia!", vbInformation, "Dia Finalizado")
                Else
                    ventas.lblmesname.Text = ""
                    ventas.lbltipo.[Text] = "Rapida"
                    ventas.lbltable.[Text] = "0"
                    AbrirCuentaV(True, "R", 0, 0)

                    ventas.ShowDialog()
                End If

            End If
        End If

    End Sub
    Private Sub BarrasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BarrasToolStripMenuItem.Click
        ' The bar grid is on tab index 1 and the tables on index 0, so reordering the tabs breaks
        ' these two menu items.
        TabControl1.SelectTab(1)


    End Sub

    Private Sub MesasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MesasToolStripMenuItem.Click
        TabControl1.SelectTab(0)

    End Sub
    Private Sub mnufacturado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnufacturado.Click
        Seguro(17, "")

    End Sub
    Private Sub mnudetalles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudetalles.Click
        Seguro(37, "")
    End Sub

    Private Sub mnusearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusearch.Click
        ' Opens the search form without blocking, in "General" mode with adding turned off.
        Busqueda.lblllamada.Text = "General"
        Busqueda.btnadd.Enabled = False
        Busqueda.TextBox1.Focus()
        Busqueda.Show()
    End Sub

    Private Sub FichaDeClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FichaDeClientesToolStripMenuItem.Click
        Seguro(20, "")
    End Sub
    ''' <summary>
    ''' Records or clears the in-use row in npide for place rps. Returns True without writing
    ''' anything when rps is 0, or when est is 0 and no row exists. An est of 0 deletes an existing
    ''' row; a nonzero est updates the row or inserts a new one. Returns False only when the SQL
    ''' fails.
    ''' </summary>
    Friend Function EN_Uso(ByVal ris As Char, ByVal rps As Short, ByVal est As Short, ByVal DatosSave As String, ByVal nmesonero As String) As Boolean
        Dim sql As String
        If rps = 0 Then Return True
        Dim tipom As Integer
        ' "M" maps to ntipoi 0 and "D" to 3, as EN_Uso_delivery keys it. "B" and any other
        ' letter map to 1 in npide.
        If ris = "M" Then tipom = 0 Else If ris = "D" Then tipom = 3 Else tipom = 1
        Dim nname As String = ""
        Dim nici As String = ""
        ' DatosSave has the form "name|ici", e.g. "A|B" gives nname "A" and nici "B". Text without
        ' "|" makes sdato(1) go out of range.
        If DatosSave <> "" Then
            Dim sdato() As String = Split(DatosSave, "|")
            nname = sdato(0)
            nici = sdato(1)
        End If

        If SiExiste(rps, tipom) Then

            If est = 0 Then
                sql = "DELETE FROM npide where nmesa =" & rps & " and ntipoi = " & tipom & ";"
            Else
                ' Text fields go through MySqlHelper.EscapeString, while numeric values are
                ' concatenated as they are. st is reset to false on every update.
                sql = "UPDATE npide SET ncuenta=" & est & ", nname='" & MySqlHelper.EscapeString(nname) & "', nmeso='" & MySqlHelper.EscapeString(If(nmesonero, "")) & "', nici='" & MySqlHelper.EscapeString(nici) & "', st=false where nmesa =" & rps & " and ntipoi =" & tipom & ";"
            End If

        Else
            If est = 0 Then
                Return True
            Else
                ' The date comes from lblfecaja as filled by UpdateHere. ndir and ndespa start
                ' empty.
                sql = "insert into npide (nmesa, ntipoi, ncuenta, nname, nmeso, nici, ndir, ndespa, nfecha, st) values(" & rps & "," & tipom & "," & est & ",'" & MySqlHelper.EscapeString(nname) & "','" & MySqlHelper.EscapeString(If(nmesonero, "")) & "','" & MySqlHelper.EscapeString(nici) & "','','','" & lblfecaja.Text & "',false);"
            End If
        End If

        ' After a successful write, ARojos repaints the table and bar markers; delivery buttons
        ' are not repainted here.
        If CrearVarios(sql) Then
            ARojos("M", MaxMesas)
            ARojos("B", MaxBarras)

            Return True
        Else
            Return False
        End If
    End Function

#End Region

End Class
