''' <summary>
''' Advanced database functions (Utilidades › Funciones Avanzadas de BD, Seguro(27)): optimize or
''' repair the tables of the company database, or delete it through Seguro(26). Seguridad(26)
''' enables Timer1 before it drops the database; the tick then opens the company again, which
''' creates the database anew (ConectaLe, CrearDBase) and reloads the program's settings.
''' </summary>
Public Class avanced

    Private Sub avanced_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label3.BackColor = MyColorDordaBex
        lblbase.Text = DBGlobal & "  (" & Ser_localHost & ")"
        txtinforma.Text = ""
    End Sub

    Private Sub avanced_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A pending restart still runs before the window goes away.
        If Timer1.Enabled Then Timer1_Tick(Timer1, EventArgs.Empty)
        Me.Dispose()
    End Sub

    Private Sub Informar(ByVal texto As String)
        txtinforma.Text &= Format(TimeOfDay, "HH:mm:ss") & "  " & texto & vbCrLf
        Me.Refresh()
    End Sub

    Private Sub btnoptimizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnoptimizar.Click
        Informar("Optimizando las tablas de " & DBGlobal & "...")
        If Optimizar_Base(DBGlobal, 1) Then Informar("Optimización satisfactoria {OK}") Else Informar("No se pudo optimizar la Base de Datos {Fallido}")
    End Sub

    Private Sub btnreparar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnreparar.Click
        Informar("Reparando las tablas de " & DBGlobal & "...")
        If Optimizar_Base(DBGlobal, 3) Then Informar("Reparación satisfactoria {OK}") Else Informar("No se pudo reparar la Base de Datos {Fallido}")
    End Sub

    Private Sub btneliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btneliminar.Click
        Dim resp As Short = MsgBox("¡Se eliminarán todos los datos de la empresa en " & DBGlobal & "!" & vbNewLine & "Se hará antes una copia de seguridad." & vbNewLine & "¿Desea continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Eliminar Base de Datos")
        If resp = vbNo Then Exit Sub
        Informar("Solicitando la eliminación de " & DBGlobal & "...")
        Seguro(26, "Eliminar Base de Datos " & DBGlobal)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Runs once after Seguridad(26), whatever the drop returned.
        Timer1.Enabled = False
        Informar("Iniciando de nuevo la empresa...")
        ' Pooled connections still name the dropped database; a new one lets ConectaLe create it.
        MySql.Data.MySqlClient.MySqlConnection.ClearAllPools()
        TestDataBase()
        ReinicioEmpresa()
        Informar("Empresa iniciada en " & DBGlobal & " {OK}")
    End Sub

    Private Sub btnsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class
