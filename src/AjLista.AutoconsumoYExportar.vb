' Exports the form's grids to files. GuardaAutoConsumo writes each db2 row with a positive
' column-10 value to a tab-separated .dat file under the Cuentas folder. It returns False if any
' step throws. The btnrevisar handler chooses a grid by dondeestoy: db1 is exported plain, and db2
' is exported with a totals line built from the e1–e8 boxes.
Imports System.IO
Imports System.Data.OleDb

Partial Public Class AjLista
    Inherits System.Windows.Forms.Form

    Public Function GuardaAutoConsumo(ByVal nfile As String) As Boolean
        GuardaAutoConsumo = True
        ' For example, nfile "5" yields the path RGlobaL & Empfolder & "Cuentas\Ar5.dat";
        ' OpenMode.Output replaces any existing file.
        Dim Path As String = RGlobaL & Empfolder & "Cuentas\Ar" & nfile & ".dat"

        Try
            FileOpen(1, Path, OpenMode.Output)
            For g = 0 To db2.Rows.Count - 1
                ' CDbl throws on an empty or non-numeric cell, which sends control to the Catch
                ' and leaves a partially written file.
                If CDbl(db2.Item(10, g).Value) > 0 Then
                    ' Each line has a fixed layout: grid columns, the literal "Ex D1 D2 D3", the
                    ' date from main.lblfecaja, six empty fields, then five more columns.
                    PrintLine(1, db2.Item(0, g).Value & vbTab & db2.Item(1, g).Value & vbTab & db2.Item(6, g).Value & vbTab &
                                 db2.Item(14, g).Value & vbTab & "Ex D1 D2 D3" & vbTab & db2.Item(10, g).Value & vbTab &
                                 db2.Item(16, g).Value & vbTab & main.lblfecaja.Text & vbTab & db2.Item(3, g).Value & vbTab &
                                 "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab &
                                 db2.Item(5, g).Value & vbTab & db2.Item(8, g).Value & vbTab & db2.Item(11, g).Value &
                                 vbTab & db2.Item(12, g).Value & vbTab & db2.Item(15, g).Value)
                End If
            Next
        Catch ex As Exception
            GuardaAutoConsumo = False
        Finally
            ' Closes file number 1 on both success and failure, so a later FileOpen(1) can use
            ' that number again.
            FileClose(1)
        End Try
    End Function

    Private Sub btnrevisar_Click(sender As System.Object, e As System.EventArgs) Handles btnrevisar.Click
        ' When dondeestoy is 0, db1 is exported without a totals line; otherwise control falls
        ' through to db2.
        If dondeestoy = 0 Then
            If db1.Rows.Count = 0 Then Exit Sub

            Dim forma As New SaveFileDialog
            forma.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
            forma.Title = "Listado de Inventario para Ajustar"

            Try
                If forma.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If ExportarReporteS(db1, "Listado de Inventario para Ajustar", forma.FileName, "") Then
                        MsgBox("¡Exportado Satisfactoriamente!", MsgBoxStyle.Exclamation, "Exportado Listado")
                    Else
                        MsgBox("Imposible Exportar archivo", MsgBoxStyle.Critical, "Exportado Listado")
                    End If
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Exportado Listado")
            End Try
            Exit Sub
        End If

        If db2.Rows.Count = 0 Then Exit Sub

        Dim forma2 As New SaveFileDialog
        forma2.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"

        Try
            If forma2.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The tabs in the footer push "Totales" and the e1–e8 values across so they line
                ' up under db2's columns.
                If ExportarReporteS(db2, "Listado de Inventario Ajustado", forma2.FileName, _
                                         vbTab & "Totales " & Mone.ToString & vbTab & vbTab & vbTab &
                                         vbTab & vbTab & vbTab & vbTab &
                                         e1.Text & vbTab & e2.Text & vbTab & e3.Text & vbTab & e4.Text & vbTab & e5.Text &
                                         vbTab & e6.Text & vbTab & e7.Text & vbTab & e8.Text) Then
                    MsgBox("¡Exportado Satisfactoriamente!", MsgBoxStyle.Exclamation, "Exportado Listado")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Critical, "Exportado Listado")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Exportado Listado")
        End Try
    End Sub

End Class
