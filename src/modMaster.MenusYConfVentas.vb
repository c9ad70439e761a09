' Module-level helpers for the main and sales forms: toggling a fixed group of main-window menu
' items, saving and restoring one sales-window menu check state in a small local text file, and
' showing balloon tips. Licence gating is split across two routines: MakeCositas reads or creates
' a dated marker file under the company data folder and sets ldemo from a thirty-day window, and
' Legaliza then checks ltrue and ldemo to allow or refuse a feature. The remaining functions count
' file-name characters and convert product type codes to and from their display names.
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.ServiceModel


Imports MySql.Data.MySqlClient

Partial Module modMaster

    ''' <summary>
    ''' Passing True shows and False hides every listed item and separator together, so callers
    ''' switch the whole group with one call.
    ''' </summary>
    Friend Sub HideMenus(ByVal truep As Boolean)
        main.mnuctas.Visible = truep
        main.mnureportes.Visible = truep
        main.mnumisce.Visible = truep
        main.FichaDeClientesToolStripMenuItem.Visible = truep
        main.GrupoDeClientesToolStripMenuItem.Visible = truep
        main.mnuinventarios.Visible = truep
        main.mnucomprasTodas.Visible = truep
        main.mnufiscal.Visible = truep
        main.LibroResumenDeIvaToolStripMenuItem.Visible = truep
        main.TrasladosYAjustesDeInventariosToolStripMenuItem.Visible = truep

        main.mnuprovee.Visible = truep
        main.UsuariosToolStripMenuItem.Visible = truep
        main.mnuutilidades.Visible = truep
        main.EmpleadosToolStripMenuItem1.Visible = truep
        main.SucursalesToolStripMenuItem.Visible = truep
        main.RetenMnuItem.Visible = truep
        main.mnucomisiones.Visible = truep

        main.SelecciónDeEmpresaToolStripMenuItem.Visible = truep
        main.ToolStripSeparator1.Visible = truep
        main.ToolStripSeparator2.Visible = truep
        main.ToolStripSeparator3.Visible = truep
        main.ToolStripSeparator5.Visible = truep

        main.mnuline.Visible = truep
        main.mnuline4.Visible = truep

    End Sub

    Public Sub Ventas_inicia_Conf()
        'abre el archivo de configuracion local

        If (Not My.Computer.FileSystem.FileExists(RLocaL & "COVLOCAL.DAT")) Then
            Return
        End If
        Dim linea(5) As String
        Dim i As Integer
        Try

            ' File number 1 is used by every routine here, and the Finally close releases it even
            ' when reading fails. Only six lines fit in linea, so a longer file throws inside the
            ' loop and the setting is left as it was.
            FileOpen(1, RLocaL & "COVLOCAL.DAT", OpenMode.Input)
            Do While Not EOF(1)
                linea(i) = LineInput(1)
                i = i + 1
            Loop

            ' Mid from position 2 drops the one-letter prefix written on save, so a first line of
            ' x1 gives Val 1, which is CheckState.Checked.
            ventas.PredefinirPagosMultiplesToolStripMenuItem.CheckState = Val(Mid(linea(0), 2))

            FileClose(1)

        Catch ex As Exception
        Finally
            FileClose(1)
        End Try
    End Sub

    Friend Sub Ventas_Cierra_Conf()

        Try

            ' Output mode truncates the file. Only the first line, prefixed x, is read back; the
            ' four y lines repeat the same state.
            FileOpen(1, RLocaL & "COVLOCAL.DAT", OpenMode.Output)
            PrintLine(1, "x" & ventas.PredefinirPagosMultiplesToolStripMenuItem.CheckState)
            PrintLine(1, "y" & ventas.PredefinirPagosMultiplesToolStripMenuItem.CheckState)
            PrintLine(1, "y" & ventas.PredefinirPagosMultiplesToolStripMenuItem.CheckState)
            PrintLine(1, "y" & ventas.PredefinirPagosMultiplesToolStripMenuItem.CheckState)
            PrintLine(1, "y" & ventas.PredefinirPagosMultiplesToolStripMenuItem.CheckState)

            FileClose(1)

        Catch ex As Exception
        Finally
            FileClose(1)
        End Try
    End Sub

    Friend Sub TopText(ByVal msg As String, ByVal lugar As Object, ByVal duration As Integer)
        ' Static keeps a single ToolTip for all calls, so each new message reuses the same balloon
        ' instead of creating another.
        Static balloon As New ToolTip()
        ' Zero selects the default; the duration is in milliseconds, so the default is 20 seconds.
        If duration = 0 Then
            duration = 20000
        End If
        ' Any failure in Show, such as lugar not being a window, is swallowed so a tip never
        ' interrupts the caller.
        Try
            balloon.IsBalloon = True
            balloon.ToolTipIcon = ToolTipIcon.Info
            balloon.Show(msg, lugar, duration)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when ltrue is set, or in demo mode after a warning; otherwise it warns, opens
    ''' the roperos activation dialog modally and returns False whatever happens in that dialog.
    ''' </summary>
    Friend Function Legaliza() As Boolean

        Legaliza = False
        If ltrue = True Then
            Legaliza = True
        End If

        If Not Legaliza Then
            If ldemo Then
                MsgBox("¡Versión Demostrativa del producto!", MsgBoxStyle.Exclamation, "Licencia en modo Demostrativo")

                Legaliza = True
            Else
                MsgBox("¡Función No disponible hasta activar el Programa!", MsgBoxStyle.Exclamation, "Licencia en modo Demostrativo")
                roperos.Text = "Activar Producto "
                roperos.ShowDialog()

                Legaliza = False

            End If
        End If

    End Function

    ''' <summary>
    ''' The outcome is left in ldemo, which Legaliza reads.
    ''' </summary>
    Friend Function MakeCositas() As Boolean
        Dim archivo As String = RGlobaL & Empfolder & "Data\mclobiscuit33.dll"
        Dim fechaTexto As String
        Dim fechaInicio As String
        Dim fechaFin As Date
        Dim textoFin As String
        Dim textoHoy As String
        Dim hoy As Date
        Dim fechaArchivo As Date
        Dim linea As String

        If My.Computer.FileSystem.FileExists(archivo) Then
            hoy = Today.Date
            linea = ""
            Try
                FileOpen(1, archivo, OpenMode.Input)
                ' Only the last line of the marker file is kept.
                Do While Not EOF(1)
                    linea = LineInput(1)
                Loop
            Catch ex As Exception
                FileClose(1)
            Finally
                FileClose(1)
            End Try

            ' The file is written with thirty characters of filler before the date, so characters
            ' 31 to 40 hold the start date with slashes stored as asterisks.
            fechaTexto = Mid(linea, 31, 10)
            fechaTexto = Replace(fechaTexto, "*", "/")
            fechaArchivo = CDate(fechaTexto)
            ' Rebuilding day/month/year text and parsing it again with CDate relies on the current
            ' culture reading the day first.
            fechaInicio = Format(fechaArchivo.Day, "00") & "/" & Format(fechaArchivo.Month, "00") & "/" & Format(fechaArchivo.Year, "0000")
            fechaFin = DateAdd(DateInterval.Day, 30, CDate(fechaInicio))
            textoFin = Format(fechaFin.Day, "00") & "/" & Format(fechaFin.Month, "00") & "/" & Format(fechaFin.Year, "0000")
            textoHoy = Format(hoy.Day, "00") & "/" & Format(hoy.Month, "00") & "/" & Format(hoy.Year, "0000")

            ' Demo ends only when today is strictly after start plus 30 days; on day 30 itself it
            ' is still allowed.
            If Date.Compare(CDate(textoHoy), CDate(textoFin)) > 0 Then
                MsgBox("¡Periodo de Prueba DEMO - Finalizado!", MsgBoxStyle.Exclamation, "Fin de Evaluación del Producto")
                ldemo = False
            Else
                ldemo = True
            End If
        Else
            Try
                FileOpen(1, archivo, OpenMode.Output)
                ' Concatenated dates and time build filler text, Left cuts it to exactly 30
                ' characters, and the real start date is appended after them; slashes become
                ' asterisks, matching the reverse replace at read time.
                PrintLine(1, Replace(Left(CStr(Today.Date) & CStr(Today.Date) & Today.TimeOfDay.ToString() & CStr(Today.Date), 30) & CStr(Today.Date), "/", "*"))
            Catch ex As Exception
                FileClose(1)
                ' If the file can't be written, ldemo keeps its previous value.
                Exit Function
            Finally
                FileClose(1)
            End Try

            ' Demo mode starts only if the marker file now exists.
            If My.Computer.FileSystem.FileExists(archivo) Then
                ldemo = True
            Else
                ldemo = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Counts how many distinct characters from the set appear, not how often: a/b/c* gives 2
    ''' (slash and asterisk), and an empty string gives 0.
    ''' </summary>
    Friend Function FindInvalidCharacters(ByVal ncadena As String) As Integer
        Dim cuenta As Short
        If InStr(1, ncadena, "/") <> 0 Then cuenta += 1
        If InStr(1, ncadena, "\") <> 0 Then cuenta += 1
        If InStr(1, ncadena, "*") <> 0 Then cuenta += 1
        If InStr(1, ncadena, """") <> 0 Then cuenta += 1
        If InStr(1, ncadena, "?") <> 0 Then cuenta += 1
        If InStr(1, ncadena, "¿") <> 0 Then cuenta += 1
        If InStr(1, ncadena, ":") <> 0 Then cuenta += 1
        If InStr(1, ncadena, "<") <> 0 Then cuenta += 1
        If InStr(1, ncadena, ">") <> 0 Then cuenta += 1
        If InStr(1, ncadena, "|") <> 0 Then cuenta += 1
        Return cuenta
    End Function

    ''' <summary>
    ''' Codes 1 to 4 have names; any other code, including 0, is shown as Producto.
    ''' </summary>
    Friend Function DevTipoProdSTR(ByVal cipo As Integer) As String
        If cipo = 1 Then
            Return "Compuesto"
        ElseIf cipo = 2 Then
            Return "Materia Prima"
        ElseIf cipo = 3 Then
            Return "Contorno"
        ElseIf cipo = 4 Then
            Return "Servicio"
        Else
            Return "Producto"
        End If
    End Function

    ''' <summary>
    ''' Inverse of DevTipoProdSTR: unknown text, Producto included, becomes 0, so a code such as 7
    ''' comes back as 0 after a round trip.
    ''' </summary>
    Friend Function DevTipoProdINT(ByVal cipo As String) As Integer
        If cipo = "Compuesto" Then
            Return 1
        ElseIf cipo = "Materia Prima" Then
            Return 2
        ElseIf cipo = "Contorno" Then
            Return 3
        ElseIf cipo = "Servicio" Then
            Return 4
        Else
            Return 0
        End If
    End Function

End Module
