' Keeps the table, bar and delivery slots stored in the MySQL table npide and paints their buttons
' on the main form by status, and also handles several menu actions, including starting a new
' business day. EN_Uso_delivery writes one delivery slot's row (insert, update or delete,
' depending on whether the row exists and on the requested status) and then calls ADelivery to
' repaint every delivery button. ARojos does the same repainting for table or bar buttons when
' their tab page is entered. Both painting functions open the shared connection CoN through
' ConectaLe, fill the shared myData table through myCommand and myAdapter, and close CoN before
' returning. The start-of-day handler checks permission and the stored cash date, marks the day as
' started, runs month-end reports and backups when the month changed, and then builds the daily
' reports for the stored date.
Imports System.Drawing.Printing

Imports System.ServiceModel

Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports MySql.Data.Types
Imports MySql.Data.MySqlClient


Partial Public Class main
    Inherits System.Windows.Forms.Form



#Region "DECLARACION DE VARIABLES  "
#End Region

    ''' <summary>
    ''' Escapes text before it is embedded in the SQL strings built below; Nothing becomes an empty
    ''' string, so the quoted value is still well formed.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

    'verifica sis se puede agregar 
    Friend Function EN_Uso_delivery(ByVal rps As Short, ByVal est As Short, ByVal datossave$, ByVal nmesonero As String) As Boolean
        ' The result stays True on success and on the early exit where est is 0 and no row exists.
        EN_Uso_delivery = True
        Dim dtatossave() As String
        Dim Uop As String, noop As String, modop As Integer

        Dim Qrep$, Qrep0$, dir$, des$, tel$, tim$, NR$
        'esta variable almacena cual es el tipo de tarea que se esta guardando, si es delivery o es Mesa
        modop = 3

        'verifico si la mesa esta ocupada por datos de memoria
        'esta es la mesa que se envia para saber si se puede trabjar con ella (la cuenta 0=disponible, 1=ocupada)
        'esta funcion trabaja con entradas para buscar datos en el archivo de salvar mesa 
        'y hacer los efectos de display y a la vez envia los dato necesarios para saber hacia donde hacerlo

        Uop = "" : noop = "" : dir = "" : des = "" : tel = "" : tim = ""
        If datossave <> "" Then
            ' Four extra separators are appended so that short input yields empty trailing fields;
            ' for "A|B|C" the array has 7 elements and index 6 is "". Field 0 goes to nname, 1 to
            ' nici, 2 to ndir, 3 to ndespa, 5 to ntime and 6 to ntel, while field 4 is not read.
            dtatossave = Split(datossave & "||||", "|")
            Uop = dtatossave(0)
            noop = dtatossave(1)
            dir = dtatossave(2)
            des = dtatossave(3)
            tel = dtatossave(6)
            tim = dtatossave(5)
        End If
        ' An existing row for this slot is deleted when est is 0 and updated otherwise; a missing
        ' row is inserted.
        If SiExiste(rps, modop) Then
            If est = 0 Then
                NR = "DELETE FROM npide where nmesa =" & rps & " and ntipoi = " & modop & ";"
            Else
                ' Status 5 and every other nonzero status build the same UPDATE, which resets st
                ' to false.
                If est = 5 Then
                    ' Single quotes are stripped from the address before escaping, so ndir never
                    ' contains them.
                    NR = "UPDATE npide SET ncuenta=" & est & ",nname='" & SqlText(Uop) & "',nmeso='" & SqlText(nmesonero) & "',nici='" & SqlText(noop) & "',ndir='" & SqlText(Replace(dir, "'", "")) & "',ndespa='" & SqlText(des) & "',ntel='" & SqlText(tel) & "',ntime='" & SqlText(tim) & "',st=false where nmesa =" & rps & " and ntipoi =" & modop & ";"
                Else
                    NR = "UPDATE npide SET ncuenta=" & est & ",nname='" & SqlText(Uop) & "',nmeso='" & SqlText(nmesonero) & "',nici='" & SqlText(noop) & "',ndir='" & SqlText(Replace(dir, "'", "")) & "',ndespa='" & SqlText(des) & "',ntel='" & SqlText(tel) & "',ntime='" & SqlText(tim) & "',st=false where nmesa =" & rps & " and ntipoi =" & modop & ";"
                End If
            End If
        Else
            ' A zero status with no row needs no write, so it returns True without repainting.
            If est = 0 Then Exit Function
            ' New rows take nfecha from lblfecaja.Text and start with st false.
            Qrep0 = "insert into npide (nmesa,ntipoi,ncuenta,nname,nmeso,nici,ndir,ndespa,ntel,ntime,nfecha,st) values(" & rps & "," & modop & "," & est & ",'" & SqlText(Uop) & "','" & SqlText(nmesonero) & "','" & SqlText(noop) & "','" & SqlText(Replace(dir, "'", "")) & "','" & SqlText(des) & "','" & SqlText(tel) & "','" & SqlText(tim) & "','" & SqlText(lblfecaja.Text) & "',false);"
            NR = Qrep0
        End If



        ' CrearVarios runs the statement and reports success; only a successful write triggers the
        ' repaint.
        If CrearVarios(NR) Then
            ADelivery()
            Exit Function
        Else
            EN_Uso_delivery = False
        End If


    End Function

    'notificatodo
    Friend Function ARojos(ByVal eup As Char, ByVal maP As Short) As Integer '3.7.0.6
        Dim Qrep$, Qrep1$
        Dim miLeeDatos_X, i, fila, cuentas As Integer
        Dim nmesaes As String

        Dim existe As Boolean

        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then ARojos = 0 : Exit Function

        ' Tables are stored with ntipoi 0 and bars with ntipoi 1, which selects the rows in the
        ' query below.
        If Trim(eup) = "M" Then miLeeDatos_X = 0 Else miLeeDatos_X = 1

        Try

            ' Every button is reset to its free image first, so a slot without a row ends up shown
            ' as free.
            For i = 1 To maP
                If Trim(eup) = "M" Then
                    Nupud(i).BackgroundImage = My.Resources.button_tables
                Else
                    eNupud(i).BackgroundImage = My.Resources.button_bar
                End If

            Next

        Catch ex As Exception
            ' On failure a message is shown and End terminates the whole application, so Exit
            ' Function is never reached.
            MsgBox("¡Ha ocurrido un error en la verificación de Status de Mesas y barras!", vbCritical, "Debe reiniciar el prorama")
            End
            Exit Function
        End Try


        Try
            myData = New DataTable
            myCommand.Connection = CoN
            myCommand.CommandText = "select nmesa, ncuenta FROM npide where ntipoi = '" & miLeeDatos_X & "';"
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)

            If myData.Rows.Count = 0 Then
                CN_Close(CoN) : ARojos = 0 : Exit Function
            End If

            For i = 0 To myData.Rows.Count - 1
                nmesaes = myData.Rows(i)("nmesa").ToString
                ' nmesa selects the button; Val turns "7" into 7, so that row paints button 7 of
                ' the array.
                fila = Val(nmesaes)
                ' ncuenta 1 paints the busy image, 2 the leave image and 3 the reserve image; any
                ' other value is only counted. For example, rows with statuses 1, 4 and 0 paint
                ' one busy button and return 2.
                If Val(myData.Rows(i)("ncuenta").ToString) = 1 Then
                    If miLeeDatos_X = 0 Then
                        Nupud(fila).BackgroundImage = My.Resources.button_tables_busy
                    Else
                        eNupud(fila).BackgroundImage = My.Resources.button_bar_busy
                    End If
                Else
                    If Val(myData.Rows(i)("ncuenta").ToString) = 2 Then ' deja
                        If miLeeDatos_X = 0 Then
                            Nupud(fila).BackgroundImage = My.Resources.button_tables_leave
                        Else
                            eNupud(fila).BackgroundImage = My.Resources.button_bar_leave
                        End If

                    Else
                        If Val(myData.Rows(i)("ncuenta").ToString) = 3 Then ' resrvado mesa o brra
                            If miLeeDatos_X = 0 Then
                                Nupud(fila).BackgroundImage = My.Resources.button_tables_reserve
                            Else
                                eNupud(fila).BackgroundImage = My.Resources.button_bar_reserve
                            End If
                        Else : cuentas = cuentas + 1
                        End If
                    End If
                End If
            Next

            CN_Close(CoN)
            ARojos = cuentas
            Exit Function
        Catch ex As Exception
            ' On an error, buttons already painted keep their images and the count reached so far
            ' is returned.
            CN_Close(CoN) : ARojos = cuentas
            Exit Function
        End Try


    End Function


    'notificatodo delivery
    Friend Function ADelivery() As Integer '3.7.0.6
        Dim Qrep$, Qrep1$
        Dim miLeeDatos_X, i, fila, cuentas As Integer
        Dim nmesaes As String

        Dim existe As Boolean

        Dim Direde As String


        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then ADelivery = 0 : Exit Function

        'Delivery


        If MaxDelivery = 0 Then 'si no puede despachar delivery
            ' With no delivery slots configured, it closes the connection and returns 0 without
            ' querying.
            CN_Close(CoN) : Exit Function
        End If
        Try

            'Asignando imagen del delivery
            For i = 1 To MaxDelivery
                ' Clears the image and caption of every slot, so a row deleted by EN_Uso_delivery
                ' shows as free.
                BtnDelivery(i).BackgroundImage = My.Resources.button_delivery
                BtnDelivery(i).Text = ""
            Next

            myData = New DataTable
            myCommand.Connection = CoN
            myCommand.CommandText = "select nmesa, ncuenta, nname, ndir, nici FROM npide where ntipoi = '3';"
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)

            If myData.Rows.Count = 0 Then
                CN_Close(CoN) : ADelivery = 0 : Exit Function
            End If

            For i = 0 To myData.Rows.Count - 1
                ' The caption text uses the first 25 characters of nname and the first 35 of ndir;
                ' "Ana" and "Calle 5" give "Ana - Calle 5".
                Direde = Strings.Left(myData.Rows(i)("nname").ToString, 25) & " - " & Strings.Left(myData.Rows(i)("ndir").ToString, 35)
                nmesaes = myData.Rows(i)("nmesa").ToString
                fila = Val(nmesaes)

                ' Status 1 shows the busy image with "PREPARANDO A:" and status 5 shows the leave
                ' image with "DESPACHADO A:", both in bold Arial 10.
                If Val(myData.Rows(i)("ncuenta").ToString) = 1 Then
                    'En este caso esta en delivery
                    BtnDelivery(fila).Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                    BtnDelivery(fila).BackgroundImage = My.Resources.button_delivery_busy
                    BtnDelivery(fila).Text = " PREPARANDO A: " & Direde
                    BtnDelivery(fila).ForeColor = Color.WhiteSmoke
                Else
                    If Val(myData.Rows(i)("ncuenta").ToString) = 5 Then 'salio de delivery
                        'En este caso esta en delivery
                        BtnDelivery(fila).Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        BtnDelivery(fila).BackgroundImage = My.Resources.button_delivery_leave
                        BtnDelivery(fila).ForeColor = Color.DarkBlue
                        BtnDelivery(fila).Text = " DESPACHADO A: " & Direde

                    Else
                        ' Rows with any other status keep the cleared free look and are counted.
                        cuentas = cuentas + 1

                    End If
                End If
            Next

            CN_Close(CoN)
            ADelivery = cuentas
            Exit Function
        Catch ex As Exception
            CN_Close(CoN) : ADelivery = cuentas
            Exit Function
        End Try


    End Function

    Private Sub TabPage1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Enter

        ' Entering the tables tab repaints all MaxMesas table buttons from the database.
        ARojos("M", MaxMesas)
    End Sub
    Private Sub TabPage2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Enter

        ' Entering the bars tab repaints all MaxBarras bar buttons the same way.
        ARojos("B", MaxBarras)
    End Sub


    Private Sub mnuBuscarHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBuscarHelp.Click
        Try
            ' Opens the online manual with the shell's default handler; if that throws, the catch
            ' tells the user where else to look for help.
            System.Diagnostics.Process.Start("http://www.posvendor.example/descarga/manual.pdf")
        Catch ex As Exception
            MsgBox("¡Visite la pagina web www.posvendor.example o verifique el cd de instalación!", vbInformation, "Ayuda no encontrada")
        End Try
    End Sub

    Private Sub mnusavedcopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusavedcopy.Click
        ' HRespA, checked right after Seguro, decides whether the backup dialog opens.
        Seguro(64, "")
        If HRespA = False Then Exit Sub
        backup.ShowDialog()
    End Sub


    ' ; '...Iniciando datos del Día...
    Private Sub mnuabrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuabrir.Click
        UpdateHere()
        Dim bcklisto As Boolean = False, source1 As String
        Dim hoy As Date, emes1, emes As Date, mesos, i As Integer, mesok As Short


        ' Users without begin-day permission are stopped, and the message shows their name from
        ' YoSoy.
        If claveBeginDay = False Then
            MsgBox("Función no permitida para: [" & YoSoy & "]", vbExclamation + vbOKOnly, "Acceso limitado")
            Exit Sub
        End If

        ' A stored date later than today points to a wrong PC clock, and an equal date means the
        ' day already started; only an earlier stored date continues.
        If modMaster.eformatTime(lblfecaja.Text) > Today.Date Then
            MsgBox("No puede Inicar el día  " & Today.Date & "  ¡Este día es anterior a: " & lblfecaja.Text & vbCrLf & "Verifique la fecha de su computador antes de Iniciar el Día", vbCritical + vbOKOnly, "Error de inicio de día")
            Exit Sub
        End If

        If modMaster.eformatTime(lblfecaja.Text) = Today.Date Then
            MsgBox("No puede iniciar el día  " & Today.Date & "  ¡Este día ya existe!", vbCritical, "Error de apertura de Caja")
            Exit Sub
        End If

        'envio de correo
        hoy = modMaster.eformatTime(lblfecaja.Text) : emes = Today.Date
        ' hoy holds the stored day being closed and emes holds today; both drive the backup and
        ' report choices below.
        source1 = ""

        ' Mail is prepared only when both mail flags are set.
        If EnvMail And EnvMail1 Then
            PrepararCorreo()
        End If

        ' The UPDATE has no WHERE clause, so every row of diario1 is marked Iniciado with today's
        ' date and the current time.
        source1 = "UPDATE diario1 SET destadodia ='" & "Iniciado" & "', fecha1 ='" & Today.Date & "', stranscc ='', otros ='" & TimeOfDay & "' ;"
        If CrearVarios(source1) Then

            UpdateHere()
            DisplayLCD(NombreEmpresa.ToString, "** Dia Iniciado **")

            ' Month-end work runs only when the stored month differs from today's month; month 3
            ' formats as "03", giving a period key of "03-" followed by the year.
            If hoy.Month <> Today.Month Then
                '1.- preparar reportes del mes seleccionar mes para que comience
                MsgBox("¡Espere mientras se preparan los reportes de Fin de mes!" & vbCrLf & "¡Pulse aceptar para iniciar los Procesos!", vbInformation, "Cierre del Mes")
                ' mesok counts the month-end steps that succeed; inventory, services and sellers
                ' are reset only after their own report succeeds.
                If modMaster.ReportePorDepartamento(Format(hoy.Month, "00") & "-" & hoy.Year, 0) Then mesok += 1
                If modMaster.ReportePorDepartamento(Format(hoy.Month, "00") & "-" & hoy.Year, 2) Then mesok += 1
                If modMaster.ReportedeInventarios(Format(hoy.Month, "00") & "-" & hoy.Year) Then
                    If modMaster.ReportedeProduccionInventarios(Format(hoy.Month, "00") & "-" & hoy.Year) Then mesok += 1
                    If modMaster.IniciarInventario Then mesok += 1
                End If
                If modMaster.ReportedeServicios(Format(hoy.Month, "00") & "-" & hoy.Year) Then
                    If modMaster.IniciarServicios Then mesok += 1
                End If
                If modMaster.ReportedeVendedores(Format(hoy.Month, "00") & "-" & hoy.Year) Then
                    If modMaster.IniciarVendedores Then mesok += 1
                End If
                If mesok > 0 Then MsgBox("¡Se ha Preparado (" & mesok & ") del mes satisfactoriamente!", vbInformation, "Informes mensuales")

                ' When MkBack2 is set, it opens the backup dialog preset to RBackup with a
                ' trailing backslash and restore disabled; bcklisto then skips the backups below.
                If MkBack2 Then ' COPIA DE SEGURIDAD AUTOMATICA
                    MsgBox("¡Hoy corresponde realizar una copia de seguridad completa!", MsgBoxStyle.Information, "Copia de Seguridad Automatica")
                    backup.tx2.Text = RBackup

                    If Strings.Right(backup.tx2.Text, 1) <> "\" Then backup.tx2.Text = backup.tx2.Text & "\"
                    backup.rbrestaura.Enabled = False
                    backup.Button1.Enabled = True
                    backup.ShowDialog()

                    bcklisto = True
                End If


            End If

        End If

        'copia de seguridad DItario, Semanal y quincenal

        If bcklisto = False And MkBack3 = True Then
            '2.- si no es final de mes se hace un respaldo quincenal o semanal o las dos cosas

            If Strings.Left(CStr(emes), 2) = "15" Or Strings.Left(CStr(emes), 2) = "30" Then  'marzo 30 añadido
                '1.- Preparar copia de seguridad quincenal

                MsgBox("¡Hoy corresponde realizar una copia de seguridad completa!", MsgBoxStyle.Information, "Copia de Seguridad Automatica")
                ' CStr(emes) follows the current culture's date format, so this day check only
                ' works when the day comes first; on the 15th or 30th it opens the same
                ' full-backup dialog.
                backup.tx2.Text = RBackup

                If Strings.Right(backup.tx2.Text, 1) <> "\" Then backup.tx2.Text = backup.tx2.Text & "\"
                backup.rbrestaura.Enabled = False
                backup.Button1.Enabled = True
                backup.ShowDialog()

                bcklisto = True

            End If

        End If
        ' The daily backup runs only when no full backup was made above, and its name is built
        ' from RifEmpresa.
        If bcklisto = False And MkBack = True Then
            '3.- si no se hizo quincenal, entonces hacer respaldo normal, que es el diario
            AccionBackup(RBackup, DBGlobal, RifEmpresa.ToString & "-DailyCopy-at-start")

        End If

        ' i counts the daily reports that succeed for the stored date in dd-MM-yyyy form, such as
        ' "05-03-" followed by the year; the count is not used afterwards.
        i = 0
        If ReportePorDepartDiario(Format(hoy.Day, "00") & "-" & Format(hoy.Month, "00") & "-" & hoy.Year, 0) Then i += 1
        If ReportePorDepartDiario(Format(hoy.Day, "00") & "-" & Format(hoy.Month, "00") & "-" & hoy.Year, 2) Then i += 1

        If ReporteDevueltos_ProductosVendidosDiario(Format(hoy.Day, "00") & "-" & Format(hoy.Month, "00") & "-" & hoy.Year) Then i += 1
        If ReporteDevueltos_ServiciosVendidosDiario(Format(hoy.Day, "00") & "-" & Format(hoy.Month, "00") & "-" & hoy.Year) Then i += 1

        If ImageFlashInventoryToday(Format(hoy.Day, "00") & "-" & Format(hoy.Month, "00") & "-" & hoy.Year) Then i += 1

        If ReportedeServiciosVendidosDiario(Format(hoy.Day, "00") & "-" & Format(hoy.Month, "00") & "-" & hoy.Year) Then i += 1

        ' When the product sales report succeeds but IniciarProductosHoy fails, the failure is
        ' logged through Errores_locales with Err.Number.
        If ReportedeProductosVendidosDiario(Format(hoy.Day, "00") & "-" & Format(hoy.Month, "00") & "-" & hoy.Year) Then
            If IniciarProductosHoy = False Then
                Errores_locales(Err.Number, "No almacenó la Información de Inicio de productos", "Generando reporte de inventario de vendido hoy")
            End If
        End If

        ' The customer display returns to the welcome text after all start-of-day work ends.
        DisplayLCD(" Bienvenido a: ", NombreEmpresa.ToString)

        ' KIll_CMD_ONLIne is called only for its effect, and its result is ignored.
        If KIll_CMD_ONLIne() Then

        End If

    End Sub

    Private Sub FuncionesAvanzadasDeBaseDeDatosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuncionesAvanzadasDeBaseDeDatosToolStripMenuItem.Click
        ' Same permission gate as the backup menu, but with a different code for the advanced
        ' database dialog.
        Seguro(27, "")
        If HRespA = False Then Exit Sub
        avanced.ShowDialog()
    End Sub

    Private Sub mnucotiza_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnucotiza.Click


        ' The quotes form opens modeless, so the main form stays usable.
        Presupuestos.Show()

    End Sub


    Private Sub BuscarClientesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BuscarClientesToolStripMenuItem.Click

        ' Opens the client list for lookup only: OK is disabled, and the caption and focus are set
        ' before the modal dialog is shown.
        listaClientes.btnok.Enabled = False
        listaClientes.chkopcion.Text = "Listado de clientes"
        listaClientes.TextBox1.Focus()
        listaClientes.ShowDialog()

    End Sub

End Class
