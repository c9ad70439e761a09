Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Windows that one modal window opens from another under Mono, and the open-forms count that
''' Configuración checks after printing.
''' </summary>
<Collection("Base de datos")>
Public Class ModalWindowsTests

    Private Shared ReadOnly Formas As Global.JalvaFen.My.MyProject.MyForms = Global.JalvaFen.My.MyProject.Forms

    ''' <summary>A fresh company on an open day, with the built-in master at work.</summary>
    Private Shared Sub Empresa(ByVal nbase As String)
        TestDb.Preparar(nbase)
        Dim hoy As String = Today.ToString("dd/MM/yyyy")
        TestDb.Sql("UPDATE diario1 SET destadodia = 'Iniciado', fecha1 = @p0", hoy)
        Formas.main.lblfecaja.Text = hoy : Formas.main.lblhora.Text = "10:00 a. m." : Formas.main.lblestado.Text = "Iniciado"
        Quien_es = "25" & New String("1"c, 25) : Quien_esDiario = "25" : UserOnline = "master"
        WhitoutSafe = True : exOpera = False : UsuarioDiario = "" : WhereIam = False
    End Sub

    ''' <summary>
    ''' Runs accion, ending after 30 s a modal loop that waits for ever: under Mono a modal window
    ''' disposed inside its handler waits for the quit message that a window opened after it took.
    ''' </summary>
    Private Shared Sub SinColgarse(ByVal accion As Action)
        Dim wf As Assembly = GetType(Form).Assembly
        Dim msg As Type = wf.GetType("System.Windows.Forms.Msg")
        Dim enviar As MethodInfo = wf.GetType("System.Windows.Forms.XplatUI").GetMethod("PostMessage", BindingFlags.Static Or BindingFlags.NonPublic, Nothing, {GetType(IntPtr), msg, GetType(IntPtr), GetType(IntPtr)}, Nothing)
        Dim buzon As New Control
        Dim reloj As New Timer With {.Interval = 30000}
        AddHandler reloj.Tick, Sub()
                                   reloj.Stop()
                                   enviar.Invoke(Nothing, New Object() {buzon.Handle, [Enum].ToObject(msg, &H12), IntPtr.Zero, IntPtr.Zero})
                               End Sub
        reloj.Start()
        Try
            accion()
        Finally
            reloj.Dispose() : buzon.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A new delivery from the Delivery tab: Aceptar goes on to its sale, whose Delivery button
    ''' opens the dispatch data again.
    ''' </summary>
    <Fact>
    Public Sub NuevoDelivery_LaVentaAbreOtraVezLosDatosDelDespacho()
        Empresa("d3restaurant_i13a")
        Dim vistas As New List(Of Form)
        Dim fallo As Exception = Nothing
        Responder(Sub() Llamar(Formas.main, "aNupp_Click", New Button With {.Tag = "1"}, EventArgs.Empty),
                  Function(f)
                      If TypeOf f IsNot Delivery AndAlso TypeOf f IsNot ventas Then Return False
                      If vistas.Contains(f) Then Return True
                      vistas.Add(f)
                      Dim d As Delivery = TryCast(f, Delivery)
                      If d IsNot Nothing Then
                          d.txtcliente.Text = "ANA" : d.txtdir.Text = "Calle 1"
                          d.BeginInvoke(New MethodInvoker(AddressOf d.btnOk.PerformClick))
                      Else
                          f.BeginInvoke(New MethodInvoker(Sub()
                                                              Try
                                                                  CType(f, ventas).tldelivery.PerformClick()
                                                              Catch ex As Exception
                                                                  fallo = ex
                                                              End Try
                                                              f.Close()
                                                          End Sub))
                      End If
                      Return True
                  End Function)
        Assert.Null(fallo)
        Assert.Equal({"Delivery", "ventas", "Delivery"}, vistas.Select(Function(f) f.Name).ToArray())
    End Sub

    ''' <summary>
    ''' Selección de Empresa › Archivo › Nueva Empresa, past the licence gate: after the notice and
    ''' the confirmation, "Datos del Servidor" opens for the new company.
    ''' </summary>
    <Fact>
    Public Sub NuevaEmpresa_AbreLosDatosDelServidor()
        Empresa("d3restaurant_i13b")
        File.WriteAllLines(RLocaL & "Center\eLoad.ini", {"[EMP]", "#NAME=Una", "#TYPE=0", "#SERVER=localhost", "#DBASE=" & DBGlobal, "#PASSDB=", "#PATH1=" & RGlobaL,
                                                         "#PATH2=" & RBackup, "#PATH3=" & RserverDBmysql, "#PREF=1", "#PATH4=", "#PATH5=", "#PATH6=", "#TASK=", "[/EMP]"})
        Dim e As EmpresaS = Formas.EmpresaS
        Dim pedida As Boolean = False
        Dim titulo As String = Nothing
        SinColgarse(Sub() Responder(Sub() e.ShowDialog(),
                                    Function(f)
                                        If f Is e Then
                                            If Not pedida Then e.BeginInvoke(New MethodInvoker(AddressOf e.SeleccionarToolStripMenuItem.PerformClick))
                                            pedida = True
                                            Return True
                                        End If
                                        If TypeOf f IsNot ConfRut Then Return False
                                        titulo = f.Text
                                        f.Close()
                                        Return True
                                    End Function))
        Assert.Equal("Agregar Nueva Empresa", titulo)
        Assert.True(e.IsDisposed)
    End Sub

    ''' <summary>
    ''' Utilidades › Funciones Avanzadas de BD › Eliminar on a station that asks for the password:
    ''' the password is asked again and the database is dropped and made anew.
    ''' </summary>
    <Fact>
    Public Sub EliminarBase_PideLaClaveOtraVezYBorraLaBase()
        Empresa("d3restaurant_i13c")
        TestDb.Sql("INSERT INTO sucursal(suc_name, suc_equipo, suc_folder) VALUES('Vieja', 'localhost', 'x');")
        WhitoutSafe = False
        Dim claves As Integer = 0
        Dim fallo As Exception = Nothing
        Try
            Responder(Sub() Formas.main.FuncionesAvanzadasDeBaseDeDatosToolStripMenuItem.PerformClick(),
                      Function(f)
                          Dim p As pasword = TryCast(f, pasword)
                          If p IsNot Nothing Then
                              If p.txtpassword.Text <> "" Then Return True
                              claves += 1
                              p.cmbuser.Text = "master" : p.txtpassword.Text = "0000"
                              p.BeginInvoke(New MethodInvoker(Sub() Teclea(p.txtpassword, ChrW(13))))
                              Return True
                          End If
                          Dim a As avanced = TryCast(f, avanced)
                          If a Is Nothing Then Return False
                          If a.Tag IsNot Nothing Then Return True
                          a.Tag = "eliminar"
                          a.BeginInvoke(New MethodInvoker(Sub()
                                                              Try
                                                                  a.btneliminar.PerformClick()
                                                              Catch ex As Exception
                                                                  fallo = ex
                                                              End Try
                                                              a.Close()
                                                          End Sub))
                          Return True
                      End Function)
        Finally
            WhitoutSafe = True
        End Try
        Assert.Null(fallo)
        Assert.Equal(2, claves)
        Assert.Equal(0L, CLng(TestDb.Valor("select count(*) from sucursal")))
    End Sub

    ''' <summary>
    ''' Dia › Finalizar Día with the day's report printed, and labels printed from Misceláneos ›
    ''' Etiquetas: through the print dialog, neither leaves a window among the open forms that
    ''' Configuración counts.
    ''' </summary>
    <Fact>
    Public Sub Impresiones_NoDejanVentanasEntreLasAbiertas()
        Empresa("d3restaurant_i13d")
        Dim conf As New setup
        conf.chkstartday.CheckState = CheckState.Checked
        conf.CONF_LOCAL_CLOSE()
        conf.Dispose()
        impfindia = True : claveendday = False : Pfiscal = False : EnvMail = False
        Formas.main.UpdateHere()
        Dim abiertas As Integer = Application.OpenForms.Count
        Dim titulos As List(Of String) = Responder(Sub() Formas.main.mnucerrar.PerformClick())
        Formas.main.mnuetiquetas22.PerformClick()
        Dim et As etiquet = Formas.etiquet
        et.cmbcombo.SelectedItem = "Termica 1 Rollo (5,5 cm x 3 cm)"
        Responder(Sub() Manejar(et, "cmdsalvar_Click"))
        et.txtcode.Text = "P1" : et.txtdescribe.Text = "PLATO" : et.txtprecio.Text = "10" : et.txtcant.Text = "1" : et.cmbiva.Text = "EXENTO"
        Manejar(et, "Button1_Click")
        titulos.AddRange(Responder(Sub() et.ImprimirToolStripMenuItem.PerformClick()))
        et.Close()
        Assert.Equal({"Print", "Print"}, titulos.Where(Function(t) t.StartsWith("Print")).ToArray())
        Assert.Equal(abiertas, Application.OpenForms.Count)
    End Sub
End Class
