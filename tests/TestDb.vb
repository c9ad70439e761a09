Imports System.Linq
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

' The tests share the program's globals, so none may run beside another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared fixture: a temp company folder and a fresh company database, made by the program's own
''' start (TestDataBase, VerificarVerDB, CargarSetupValues, CONF_LOCAL_open), so that a test can
''' then call program code against MariaDB.
''' </summary>
Module TestDb
    ''' <summary>
    ''' The program's own root password for its database-creating branch, as it starts.
    ''' </summary>
    Private ReadOnly claveInicial As String = Password_Global

    ''' <summary>The folder where the default print queue (CUPS-PDF) leaves its PDF files.</summary>
    Friend ReadOnly Pdfs As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF")

    ''' <summary>
    ''' Drops database nbase, points the globals at a new temp folder (returned, ending in "/") and
    ''' lets the start create the database again. The program's paths then name files such as
    ''' "&lt;temp&gt;/datos/mBase\Data\x" (RGlobaL &amp; Empfolder &amp; "Data\x").
    ''' </summary>
    Friend Function Preparar(ByVal nbase As String) As String
        ' Each company database keeps its own pool; the last one's connections are let go.
        MySqlConnection.ClearAllPools()
        Dim cnn As New MySqlConnection("server=localhost; UID=" & User_root & "; PWD=" & Password_root)
        cnn.Open()
        Call New MySqlCommand("DROP DATABASE IF EXISTS `" & nbase & "`;", cnn).ExecuteNonQuery()
        cnn.Close()

        JalvaFen.My.MyApplication.FechaCorta()
        Dim raiz As String = Path.Combine(Path.GetTempPath(), "jf_" & nbase) & "/"
        If Directory.Exists(raiz) Then Directory.Delete(raiz, True)
        RLocaL = raiz
        RGlobaL = raiz & "datos/"
        RBackup = raiz & "backup/"
        RserverDBmysql = raiz & "mysqlbin/"
        Empfolder = "mBase\"
        For Each carpeta As String In {"", "Data\inh\", "Cuentas\", "Ventas\", "Clientes\", "Servicios\", "Presupuestos\", "RCust\Icount\"}
            Directory.CreateDirectory(RGlobaL & Empfolder & carpeta)
        Next
        Directory.CreateDirectory(RBackup)
        Directory.CreateDirectory(RserverDBmysql)
        ' mysqldump.exe and MySql.exe are the MariaDB client, as the run's PATH3 folder holds them.
        Process.Start("ln", "-s /usr/bin/mysqldump " & RserverDBmysql & "mysqldump.exe").WaitForExit()
        Process.Start("ln", "-s /usr/bin/mysql " & RserverDBmysql & "MySql.exe").WaitForExit()

        Ser_localHost = "localhost"
        Password_Global = claveInicial
        DBGlobal = nbase
        YoSoy = Environment.MachineName
        fantasia.Length = 0 : fantasia.Append("Empresa " & nbase)

        Assert.True(TestDataBase())
        Assert.True(VerificarVerDB())
        Assert.True(CargarSetupValues())
        CONF_LOCAL_open()
        Return raiz
    End Function

    ''' <summary>
    ''' Runs accion while a timer answers the modal window on top: responde first; checkpaid takes
    ''' the amount it shows; Pagos gets the customer (and enPagos), cash, then Facturar; a message
    ''' box its first button.
    ''' </summary>
    Friend Function Respondiendo(ByVal accion As Action, ByVal enPagos As Action(Of Pagos), ByVal responde As Func(Of Form, Boolean)) As List(Of String)
        Dim conCliente As Boolean = False
        Return Responder(accion,
            Function(arriba)
                If responde IsNot Nothing AndAlso responde(arriba) Then Return True
                If TypeOf arriba Is checkpaid Then
                    Dim cp As checkpaid = CType(arriba, checkpaid)
                    cp.BeginInvoke(New MethodInvoker(Sub() cp.Button1.PerformClick()))
                ElseIf TypeOf arriba Is Pagos Then
                    Dim p As Pagos = CType(arriba, Pagos)
                    If Not conCliente Then
                        conCliente = True
                        p.lblidcl.Text = "0" : p.txtrifcaja.Text = "12345678" : p.txtnombrecaja.Text = "ANA PEREZ" : p.txtdircaja.Text = "CARACAS"
                        p.txttelcaja.Text = "0212-5551234" : p.txtemail.Text = "ana@cliente.test" : If p.cmbcontribuye.Items.Count > 0 Then p.cmbcontribuye.Text = p.cmbcontribuye.Items(0).ToString
                        If enPagos IsNot Nothing Then p.BeginInvoke(New MethodInvoker(Sub() enPagos(p))) : Return True
                    End If
                    If CDbl(p.lblcash.Text) = 0 Then
                        p.BeginInvoke(New MethodInvoker(Sub() p.btncash.PerformClick()))
                    Else
                        p.BeginInvoke(New MethodInvoker(Sub() p.Button1.PerformClick()))
                    End If
                Else
                    Return False
                End If
                Return True
            End Function, 40)
    End Function

    ''' <summary>
    ''' The next time Emisiones shows, its note is processed as the user does: Devolver monto pagado,
    ''' Procesar, and the window closes.
    ''' </summary>
    Friend Sub ProcesarNotaAlMostrar()
        Dim em As Emisiones = JalvaFen.My.MyProject.Forms.Emisiones
        AddHandler em.Shown, Sub() em.BeginInvoke(Sub()
                                                      em.r2.PerformClick()
                                                      em.btnnota.PerformClick()
                                                      If Not em.IsDisposed Then em.Close()
                                                  End Sub)
    End Sub

    ''' <summary>
    ''' A fresh company with product P1 (10 a unit, 10 in stock) and an open day.
    ''' </summary>
    Friend Sub EmpresaConProducto(ByVal nbase As String)
        Preparar(nbase)
        Valor("insert into productos (pcode, pdescribe, pdepartamento, pden, piva, pcosto, pexiste, pcomprometido, psalidasx, ptotalsalidas, phoy, ptotalhoy, pventa1, pmedida) " &
              "values ('P1', 'PLATO', 'COCINA', 0, 'IVA1', 4, 10, 0, 0, 0, 0, 0, 10, 'UNI')")
        JalvaFen.My.MyProject.Forms.main.lblfecaja.Text = "14/12/2026" : JalvaFen.My.MyProject.Forms.main.lblhora.Text = "10:00:00"
    End Sub

    ''' <summary>
    ''' First column of the first row of a query on the company database, or Nothing.
    ''' </summary>
    Friend Function Valor(ByVal sql As String) As Object
        Using cnn As New MySqlConnection("server=localhost; UID=" & User_root & "; PWD=" & Password_root & "; database=" & DBGlobal)
            cnn.Open()
            Return New MySqlCommand(sql, cnn).ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Runs an SQL statement on the company database, with values as parameters @p0, @p1...
    ''' </summary>
    Friend Sub Sql(ByVal texto As String, ByVal ParamArray valores() As Object)
        Using cnn As New MySqlConnection("server=localhost; UID=" & User_root & "; PWD=" & Password_root & "; database=" & DBGlobal)
            cnn.Open()
            Dim cmd As New MySqlCommand(texto, cnn)
            For i As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>The number that a query returns, read with the decimal comma.</summary>
    Friend Function Num(ByVal sql As String) As Double
        Return CDbl(Replace(Valor(sql).ToString, ".", ","))
    End Function

    ''' <summary>Calls a form's own event handler, as its control raises it (the form as sender).</summary>
    Friend Sub Manejar(ByVal forma As Object, ByVal nombre As String, Optional ByVal args As EventArgs = Nothing)
        Llamar(forma, nombre, forma, If(args, EventArgs.Empty))
    End Sub

    ''' <summary>Calls a form's own method, public or not, and returns what it returns.</summary>
    Friend Function Llamar(ByVal forma As Object, ByVal nombre As String, ByVal ParamArray args() As Object) As Object
        Return forma.GetType().GetMethod(nombre, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(forma, args)
    End Function

    ''' <summary>A key typed in a box (a control or a tool-strip box), through its own KeyPress event.</summary>
    Friend Sub Teclea(ByVal caja As Object, ByVal tecla As Char)
        Dim tipo As Type = If(TypeOf caja Is Control, GetType(Control), GetType(ToolStripControlHost))
        tipo.GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(caja, {New KeyPressEventArgs(tecla)})
    End Sub

    ''' <summary>Every control inside a window, at any depth.</summary>
    Friend Function Controles(ByVal f As Control) As List(Of Control)
        Dim todos As New List(Of Control)
        Dim pila As New Stack(Of Control)
        pila.Push(f)
        Do While pila.Count > 0
            For Each c As Control In pila.Pop().Controls
                todos.Add(c)
                pila.Push(c)
            Next
        Loop
        Return todos
    End Function

    ''' <summary>The OK, Yes or Save button of a window, else its first button.</summary>
    Friend Function BotonDe(ByVal f As Control) As Button
        Dim todos As List(Of Button) = Controles(f).OfType(Of Button)().ToList()
        Dim ok As Button = todos.FirstOrDefault(Function(b) b.DialogResult = DialogResult.OK OrElse b.DialogResult = DialogResult.Yes OrElse b.Text.Replace("&", "") = "OK" OrElse b.Text = "Save")
        If ok IsNot Nothing Then Return ok
        Return todos.FirstOrDefault()
    End Function

    ''' <summary>
    ''' Runs accion while a timer answers each modal window on top as a user would: responde
    ''' handles the ones it knows (returning True); any other takes its OK or Yes button, or its
    ''' first one. A window still open after vueltasMax rounds is closed, so that no test hangs.
    ''' Returns the titles of the windows answered by their button.
    ''' </summary>
    Friend Function Responder(ByVal accion As Action, Optional ByVal responde As Func(Of Form, Boolean) = Nothing, Optional ByVal vueltasMax As Integer = 80) As List(Of String)
        Dim titulos As New List(Of String)
        Dim ocupado As Boolean = False
        Dim vueltas As Integer = 0
        Dim reloj As New Timer With {.Interval = 250}
        AddHandler reloj.Tick,
            Sub()
                If ocupado Then Exit Sub
                Dim arriba As Form = Nothing
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.Modal AndAlso Not f.IsDisposed Then arriba = f
                Next
                If arriba Is Nothing Then Exit Sub
                vueltas += 1
                If vueltas > vueltasMax Then arriba.Close() : Exit Sub
                ocupado = True
                Try
                    If responde IsNot Nothing AndAlso responde(arriba) Then Exit Sub
                    titulos.Add(arriba.Text)
                    Dim boton As Button = BotonDe(arriba)
                    If boton Is Nothing Then
                        arriba.Close()
                    Else
                        arriba.BeginInvoke(New MethodInvoker(Sub() boton.PerformClick()))
                    End If
                Finally
                    ocupado = False
                End Try
            End Sub
        reloj.Start()
        Try
            accion()
        Finally
            reloj.Stop() : reloj.Dispose()
        End Try
        Return titulos
    End Function

    ''' <summary>
    ''' Runs act while a timer answers Yes to every message box that it opens; any other modal
    ''' window goes to dialogo, when given, which fills it and closes it as the user would.
    ''' </summary>
    Friend Sub ResponderSi(ByVal act As Action, Optional ByVal dialogo As Action(Of Form) = Nothing)
        Dim t As New Timer With {.Interval = 150}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       f.DialogResult = DialogResult.Yes
                                   ElseIf f.Modal AndAlso dialogo IsNot Nothing Then
                                       dialogo(f)
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop() : t.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Opens a form through abrir; when it is shown, usar works it as the user would and closes it,
    ''' while message boxes are answered Yes. A form that abrir shows without waiting gets its
    ''' messages here until it closes.
    ''' </summary>
    Friend Sub AlMostrar(ByVal forma As Form, ByVal usar As Action, ByVal abrir As Action)
        Dim fallo As Exception = Nothing
        Dim h As EventHandler = Sub()
                                    forma.BeginInvoke(Sub()
                                                          Try
                                                              usar()
                                                          Catch ex As Exception
                                                              fallo = ex
                                                          End Try
                                                          If Not forma.IsDisposed AndAlso forma.Visible Then forma.Close()
                                                      End Sub)
                                End Sub
        AddHandler forma.Shown, h
        ResponderSi(Sub()
                        abrir()
                        Dim fin As Date = Now.AddSeconds(30)
                        While Not forma.IsDisposed AndAlso forma.Visible AndAlso Now < fin
                            Application.DoEvents()
                            Threading.Thread.Sleep(10)
                        End While
                    End Sub)
        If fallo IsNot Nothing Then Throw New Exception("Al usar " & forma.Name, fallo)
    End Sub

    ''' <summary>
    ''' Runs accion while a timer closes each modal window it opens (the message boxes), and returns
    ''' their titles in order.
    ''' </summary>
    Friend Function Cerrando(ByVal accion As Action) As List(Of String)
        Dim titulos As New List(Of String)
        Dim reloj As New Timer With {.Interval = 200}
        AddHandler reloj.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.Modal Then
                        titulos.Add(f.Text)
                        f.Close()
                    End If
                Next
            End Sub
        reloj.Start()
        Try
            accion()
        Finally
            reloj.Stop()
        End Try
        Return titulos
    End Function

    ''' <summary>Disposes every window that a test left open, but the main one.</summary>
    Friend Sub CerrarVentanas()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f IsNot JalvaFen.My.MyProject.Forms.main AndAlso Not f.IsDisposed Then f.Dispose()
        Next
    End Sub

    ''' <summary>The number of PDF files that the printer queue has made.</summary>
    Friend Function CuentaPdf() As Integer
        Return If(Directory.Exists(Pdfs), Directory.GetFiles(Pdfs, "*.pdf").Length, 0)
    End Function

    ''' <summary>The text of the first PDF that the printer queue makes after antes files.</summary>
    Friend Function NuevoPdf(ByVal antes As Integer) As String
        For i As Integer = 1 To 60
            If CuentaPdf() > antes Then
                Threading.Thread.Sleep(500)
                Return Texto(Directory.GetFiles(Pdfs, "*.pdf").OrderBy(Function(f) File.GetLastWriteTime(f)).Last())
            End If
            Threading.Thread.Sleep(500)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The text of the first PDF that the queue makes from desde on and that holds texto, as
    ''' pdftotext gives it with opcion; Nothing when none comes within 30 seconds.
    ''' </summary>
    Friend Function PdfCon(ByVal desde As Date, ByVal texto As String, Optional ByVal opcion As String = "-layout") As String
        For intento As Integer = 1 To 60
            Dim hecho As String = If(Directory.Exists(Pdfs), Directory.GetFiles(Pdfs, "*.pdf"), {}).Where(Function(f) File.GetLastWriteTime(f) >= desde.AddSeconds(-1)).Select(Function(f) TestDb.Texto(f, opcion)).FirstOrDefault(Function(t) t.Contains(texto))
            If hecho IsNot Nothing Then Return hecho
            Threading.Thread.Sleep(500)
        Next
        Return Nothing
    End Function

    ''' <summary>Lines the fiscal printer stand-in of a family journaled while act ran.</summary>
    Friend Function LineasDelDiario(ByVal familia As String, ByVal act As Action) As List(Of String)
        Dim archivo As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, familia & ".journal.txt")
        Dim antes As Integer = If(File.Exists(archivo), File.ReadAllLines(archivo).Length, 0)
        act()
        Dim nuevas As New List(Of String)(File.ReadAllLines(archivo))
        nuevas.RemoveRange(0, antes)
        Return nuevas
    End Function

    ''' <summary>The text of a PDF file, as pdftotext lays it out (or as opcion gives it, -bbox for the words' places).</summary>
    Friend Function Texto(ByVal pdf As String, Optional ByVal opcion As String = "-layout") As String
        Dim p As New Diagnostics.ProcessStartInfo("pdftotext", opcion & " """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using proc As Diagnostics.Process = Diagnostics.Process.Start(p)
            Dim salida As String = proc.StandardOutput.ReadToEnd()
            proc.WaitForExit()
            Return salida
        End Using
    End Function

    ''' <summary>
    ''' The station's fiscal printer, a BIXOLON SRP-350 on COM1 (its stand-in), with its port
    ''' opened and the fiscal flag on, as the start leaves it. Returns the printer's class.
    ''' </summary>
    Friend Function ImpresoraFiscal() As fiscales
        ImpFact.Length = 0 : ImpFact.Append("Impresora Fiscal BIXOLON SRP-350")
        PFpuerto.Length = 0 : PFpuerto.Append("COM1")
        Dim fiscal As New fiscales
        fiscal.Set_CerrarPuertos(ImpFact.ToString)
        fiscal.Set_IniciaPF(ImpFact.ToString)
        Pfiscal = True
        Return fiscal
    End Function
End Module
