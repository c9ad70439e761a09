''' <summary>
''' Keeps a grid of six-column rows saved as the tab-separated file SC1.DAT in the Servicios folder
''' under RGlobaL &amp; Empfolder. On load the file is read into db1, one menu item writes the grid
''' back and another deletes the file and empties the grid. Adding a product opens Busqueda as a
''' modal dialog, and iNFORMAR then flashes Label2 and shakes the form through Timer1, with the
''' form's Tag holding the position to restore.
''' </summary>
Public Class sripfile

    Private Sub sripfile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.IniScripFile()
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub VerPanelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerPanelToolStripMenuItem.Click

        ' An empty grid writes nothing, so an existing file keeps its old rows.
        If db1.Rows.Count() = 0 Then

        Else
            Try
                ' Output mode overwrites the whole file. File number 1 is also used by the reader,
                ' so each must close it before the other opens it.
                FileOpen(1, RGlobaL & Empfolder & "Servicios\SC1.DAT", OpenMode.Output)
                For a = 0 To db1.Rows.Count() - 1
                    ' Each row becomes one line of six tab-separated fields, the last written as
                    ' Boolean text that CBool reads back on load. A tab inside a cell would shift
                    ' the fields on reload.
                    PrintLine(1, db1.Item(0, a).Value & vbTab & db1.Item(1, a).Value & vbTab & db1.Item(2, a).Value & vbTab & db1.Item(3, a).Value & vbTab & db1.Item(4, a).Value & vbTab & CBool(db1.Item(5, a).Value))
                Next
                FileClose(1)
                MsgBox("¡Almacenado satisfactoriamente!", 64, "Creado Scrip de Datos")
                Label2.Text = "¡Almacenado satisfactoriamente!"
            Catch ex As Exception
                MsgBox("¡Imposible Almacenar!", MsgBoxStyle.Exclamation, "Scrip de Datos")
            Finally
                FileClose(1)
            End Try
        End If


    End Sub

    'ON LOAD
    Private Function IniScripFile() As Boolean

        If Not My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Servicios\SC1.DAT") Then
            Return False
        Else


            Try

                FileOpen(1, RGlobaL & Empfolder & "Servicios\SC1.DAT", OpenMode.Input)
                ' Clearing first makes a reload replace the rows instead of appending to them.
                db1.Rows.Clear()
                While Not EOF(1)
                    Dim vector(6) As String
                    ' A line with fewer than six fields throws here, and the Catch keeps the rows
                    ' already read.
                    vector = Split(LineInput(1), vbTab)
                    db1.Rows.Add(vector(0), vector(1), vector(2), vector(3), vector(4), CBool(vector(5)))
                End While
                Label2.Text = "¡Scrip Aperturado Satisfactoriamente!"
                FileClose(1)
            Catch ex As Exception
                Label2.Text = "¡No se ha encontrado el Archivo!"
                FileClose(1)
            Finally
                FileClose(1)
            End Try
        End If
    End Function

    Private Sub AgregarProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgregarProductoToolStripMenuItem.Click
        Busqueda.Tag = "0"
        Busqueda.lblllamada.Text = "Scrip"
        Busqueda.btnadd.Enabled = True
        Busqueda.TextBox1.Focus()
        Busqueda.ShowDialog()
    End Sub

    Friend Sub iNFORMAR(ByVal lnombre As String)
        ' Saves the current Top so the last timer tick can put the form back.
        Me.Tag = Me.Top
        Label2.Text = "Producto Agregado " & lnombre
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If Label2.ForeColor = Color.Red Then
            Label2.ForeColor = Color.Blue
            Me.Top = Me.Top + 5
        Else
            Label2.ForeColor = Color.Red
            Me.Top = Me.Top - 5
        End If
        ' The tick count starts at zero from an empty Tag. Moves alternate between 5 up and 5
        ' down, so after six ticks the net move is zero, and Top is still reset from the saved
        ' value.
        Timer1.Tag = CInt(Timer1.Tag) + 1
        If Timer1.Tag = 6 Then
            Label2.ForeColor = Color.Black
            Me.Top = Me.Tag
            Timer1.Enabled = False
            Timer1.Tag = 0
        End If
    End Sub

    Private Sub EliminarListadoActualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarListadoActualToolStripMenuItem.Click
        Dim res As Short = MsgBox("¿Desea Eliminar el contenido del Scrip?", MsgBoxStyle.Question + vbYesNo, "Eliminar Listado")
        If res = vbNo Then Exit Sub
        ' The rows are cleared only after the file is deleted, and a failed delete shows a message.
        Try
            If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Servicios\SC1.DAT") Then
                My.Computer.FileSystem.DeleteFile(RGlobaL & Empfolder & "Servicios\SC1.DAT")
                MsgBox("¡Scrip Eliminado!", MsgBoxStyle.Information, "Archivo de Scrip")
            End If
            db1.Rows.Clear()

        Catch ex As Exception
            MsgBox("¡Imposible Eliminar!", MsgBoxStyle.Exclamation, "Archivo de Scrip")

        End Try

    End Sub
End Class
