''' <summary>
''' Lists each column header of Busqueda.db1 as a row in this form's grid, then restores each row's
''' value and checkbox from B1S1LI.DAT in the RLocaL folder. Saving turns checked rows into 100 and
''' unchecked rows into 0. It then writes one ".*" line per row and a final "#|" line that carries
''' predef and soplin, and calls Busqueda.Local_inicia. Load must run llena before Locali, because
''' Locali sizes its buffer from the row count and fills rows that already exist.
''' </summary>
Public Class ConfBusqueda
    Dim predef As Short = 0
    Dim soplin As String = ""

    Private Sub ConfBusqueda_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        llena()
        Locali()
    End Sub
    Sub llena()
        Dim re As Integer
        For re = 0 To Busqueda.db1.Columns.Count - 1
            db1.Rows.Add(1, Busqueda.db1.Columns(re).HeaderText)
        Next
    End Sub
    Sub Locali()
        If My.Computer.FileSystem.FileExists(RLocaL + "B1S1LI.DAT") = False Then Exit Sub
        Dim I As Integer, b As Integer = db1.RowCount + 2
        Dim D(b) As String
        Try
            FileOpen(1, RLocaL + "B1S1LI.DAT", OpenMode.Input)
            Do While Not EOF(1)
                Dim Linea As String
                Linea = LineInput(1)
                ' A "#|" line holds predef as its third character, and the rest becomes soplin
                ' only when predef is 1. For example, "#|1abc" gives soplin "abc", while "#|0abc"
                ' gives "".
                If Microsoft.VisualBasic.Left(Linea, 2) = ".*" Then
                    D(I) = Val(Mid(Linea, 3))
                ElseIf Microsoft.VisualBasic.Left(Linea, 2) = "#|" Then
                    predef = Val(Mid(Linea, 3, 1))
                    If predef = 1 And Mid(Linea, 4) <> "" Then
                        soplin = Mid(Linea, 4)
                    Else
                        soplin = ""
                    End If
                Else
                    D(I) = Val(Linea)
                End If
                I = I + 1
            Loop
            FileClose(1)
            ' A value above zero checks the row, so a stored 100 shows as checked.
            For I = 0 To db1.RowCount - 1
                db1.Item(2, I).Value = Val(D(I))
                If Val(db1.Item(2, I).Value) > 0 Then
                    db1.Item(0, I).Value = 1
                Else
                    db1.Item(0, I).Value = 0
                End If
            Next
        Catch ex As Exception
            ' After any read failure, predef and soplin are reset, so the next save writes "#|0".
            predef = 0
            soplin = ""
            Exit Sub
        Finally
            FileClose(1)
        End Try
    End Sub
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim f As Integer = Nothing, ff As Integer = Nothing
        For ff = 0 To db1.Rows.Count - 1
            If Not CBool(db1.Item(0, ff).Value) Then
                db1.Item(2, ff).Value = 0
            Else
                db1.Item(2, ff).Value = 100
            End If
        Next
        Try
            Local_Cierra()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
            Exit Sub
        End Try
        MsgBox("¡Configuración Almacenada Satisfactoriamente!", vbInformation, "Configuración Almacenada")
        Busqueda.Local_inicia()
    End Sub
    Private Sub Local_Cierra()
        Dim t As Integer
        Try
            FileOpen(1, RLocaL + "B1S1LI.DAT", OpenMode.Output)
            For t = 0 To db1.Rows.Count - 1
                PrintLine(1, ".*" + CStr(Val(db1.Item(2, t).Value)))
            Next
            ' predef and soplin are written back unchanged, so Locali reads the same line again.
            PrintLine(1, "#|" + CStr(predef) + soplin)
            FileClose(1)
        Catch ex As Exception
            ' Rethrowing lets the click handler show the error and skip both the success message
            ' and Busqueda.Local_inicia.
            Throw
        Finally
            FileClose(1)
        End Try
    End Sub

    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        Dim f As Integer = Nothing, ff As Integer = Nothing
        For ff = 0 To db1.Rows.Count - 1
            db1.Item(0, ff).Value = 1
            If Val(db1.Item(2, ff).Value) = 0 Then db1.Item(2, ff).Value = 100
            ' Every row is checked with a non-zero value, except the row headed "DspEr", which is
            ' cleared afterwards.
            If db1.Item(1, ff).Value = "DspEr" Then f = ff
        Next
        db1.Item(2, f).Value = 0
        db1.Item(0, f).Value = 0
    End Sub
End Class
