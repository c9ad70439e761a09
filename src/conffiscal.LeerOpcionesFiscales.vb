Partial Public Class conffiscal

    ''' <summary>
    ''' Reads back the options that FiscalSconf wrote to PF.ini ("#cb1|cb1|cb2|cb3|cb4|cb5|cb5|...")
    ''' into fis1 to fis5, which the printer drivers consult while printing.
    ''' </summary>
    Private Sub FiscalIconf()
        If Not My.Computer.FileSystem.FileExists(RLocaL & "Center\PF.ini") Then Exit Sub
        Dim nf As Integer = FreeFile()
        Try
            FileOpen(nf, RLocaL & "Center\PF.ini", OpenMode.Input)
            Dim campos() As String = Split(Mid(LineInput(nf), 2), "|")
            fis1 = Val(campos(1)) <> 0
            fis2 = Val(campos(2)) <> 0
            fis3 = Val(campos(3)) <> 0
            fis4 = Val(campos(4)) <> 0
            fis5 = Val(campos(5)) <> 0
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Leyendo configuración PF")
        Finally
            FileClose(nf)
        End Try
    End Sub

End Class
