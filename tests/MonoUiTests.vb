Imports System.Reflection
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

''' <summary>
''' The pick-lists that a user double-clicks to choose a row, double-clicked as Mono's X11 driver
''' delivers the mouse to the grid.
''' </summary>
<Collection("Base de datos")>
Public Class MonoUiTests

    Private Shared ReadOnly Formas As Global.JalvaFen.My.MyProject.MyForms = Global.JalvaFen.My.MyProject.Forms

    ''' <summary>
    ''' Clicks and then double-clicks row fila of a grid through its own WndProc, with the pointer
    ''' over the row (Mono's grid looks for the cell under the pointer); returns what threw.
    ''' </summary>
    Private Shared Function DobleClic(ByVal lista As DataGridView, ByVal fila As Integer) As Exception
        Dim r As Drawing.Rectangle = lista.GetCellDisplayRectangle(0, fila, False)
        Dim p As New Drawing.Point(r.X + 6, r.Y + r.Height \ 2)
        Cursor.Position = lista.PointToScreen(p)
        Dim wndproc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        Try
            ' Button down, up, the double-click message that stands for the second down, up.
            For Each msg As Integer In {&H201, &H202, &H203, &H202}
                wndproc.Invoke(lista, New Object() {Message.Create(lista.Handle, msg, New IntPtr(If(msg = &H202, 0, 1)), New IntPtr(p.Y << 16 Or p.X))})
            Next
        Catch ex As TargetInvocationException
            Return ex.InnerException
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Opens the picker forma through abrir and, once it is shown, double-clicks row fila of its
    ''' grid; waits (5 s at most) until the picker has closed. Returns what the double-click threw.
    ''' </summary>
    Private Shared Function Elegir(ByVal forma As Form, ByVal lista As DataGridView, ByVal fila As Integer, ByVal abrir As Action) As Exception
        Dim fallo As Exception = Nothing
        AddHandler forma.Shown, Sub() forma.BeginInvoke(New MethodInvoker(Sub() fallo = DobleClic(lista, fila)))
        ' The timer's messages keep a modal loop turning; a picker still open at the end is closed.
        Dim fin As Date = Now.AddSeconds(5)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               If Now > fin AndAlso Not forma.IsDisposed Then forma.Close()
                           End Sub
        t.Start()
        abrir()
        While Not forma.IsDisposed AndAlso Now < fin.AddSeconds(1)
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        t.Stop() : t.Dispose()
        If Not forma.IsDisposed Then forma.Dispose()
        Return fallo
    End Function

    <Fact>
    Public Sub Selectores_DobleClicEntregaLaFilaYCierra()
        TestDb.Preparar("d3restaurant_pickers")
        Using cnn As New MySqlConnection("server=localhost; UID=" & User_root & "; PWD=" & Password_root & "; database=" & DBGlobal)
            cnn.Open()
            Call New MySqlCommand("INSERT INTO clientes(crif, cnombre, cdireccion, ctelefono) VALUES('V-1','Ana','Calle 1','0212'), ('V-2','Luis','Calle 2','0414');", cnn).ExecuteNonQuery()
            Call New MySqlCommand("INSERT INTO usuarios(user) VALUES('ana'), ('zoe');", cnn).ExecuteNonQuery()
        End Using
        File.WriteAllText(RGlobaL & Empfolder & "Clientes\grupos.dat", "1" & vbTab & "Mayoristas" & vbCrLf & "2" & vbTab & "Detal" & vbCrLf)

        ' Delivery shows the customer list without waiting and takes the customer back.
        Dim d As Delivery = Formas.Delivery
        d.txtrif.Text = ""
        d.Show()
        Dim lc As listaClientes = Formas.listaClientes
        Assert.Null(Elegir(lc, lc.db1, 1, AddressOf d.Button3.PerformClick))
        Assert.Equal("V-2", d.txtrif.Text)
        d.Close()

        ' The sales report waits on the user list and takes the user back.
        Dim ls As listasimple = Formas.listasimple
        Assert.Null(Elegir(ls, ls.db1, 1, Sub()
                                                Assert.True(ls.ListaUsers("Selección de Usuarios"))
                                                ls.ShowDialog()
                                            End Sub))
        Assert.Equal("zoe", Formas.rventas.txtcriterio.Text)
        Formas.rventas.Dispose()

        ' The customer window waits on the group list and takes the group back.
        Dim g As grupos = Formas.grupos
        Assert.Null(Elegir(g, g.db1, 1, Sub()
                                              g.Text = "Seleccionar grupo de clientes"
                                              g.ShowDialog()
                                          End Sub))
        Assert.Equal("2", Formas.Clientes.txtidgrupo.Text)
        Assert.Equal("Detal", Formas.Clientes.txtgrupo.Text)
        Formas.Clientes.Dispose()
    End Sub

    ''' <summary>
    ''' The pay period that "Preparar pagos" works out from the end of the last one, for each pay
    ''' frequency (Mono's date picker reads a text only in its own display format).
    ''' </summary>
    <Fact>
    Public Sub Nomina_PeriodoDelReciboSegunLaFrecuencia()
        JalvaFen.My.MyApplication.FechaCorta()
        Dim em As empleados = Formas.empleados
        For Each caso As String() In {New String() {"Mensual", "01/12/2026 31/12/2026"}, New String() {"Quincenal", "16/12/2026 31/12/2026"}, New String() {"Semanal", "14/12/2026 21/12/2026"}}
            em.cmbperiodo.Text = caso(0) : em.TXTPERIODITO.Text = "1"
            em.CalculoelPeriodo("14/12/2026")
            Assert.Equal(caso(1), em.deldate.Value.ToString("dd/MM/yyyy") & " " & em.aldate.Value.ToString("dd/MM/yyyy"))
        Next
        em.Dispose()
    End Sub
End Class
