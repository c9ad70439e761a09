' Keeps an invoice print layout in a plain text file named after PRintDonde plus ".dll", in the
' "Servicios" folder under RGlobaL & Empfolder, with one value per line and each line prefixed by
' "#". Abre_conf_Fact reads the lines by position into an array and copies them into the controls
' of plantilla, clamping some values on the way. Guarda_conf_Fact writes the controls back in the
' same slot order. Both methods use VB file number 1, so no other file may hold that number while
' they run. A missing or unreadable file makes the reader fall back to CargardefaultVal with the
' first two characters of PRintDonde.
Partial Public Class Facturacion
    Public Function Abre_conf_Fact(ByVal PRintDonde As String) As Boolean
        ' The name is upper-cased for reading, while the save in Guarda_conf_Fact builds the path
        ' from PRintDonde unchanged.
        Dim ruta As String = RGlobaL & Empfolder & "Servicios\" & PRintDonde.ToUpper & ".dll"
        Dim texto(60) As String
        Dim interador As Integer = 0
        Try


            If My.Computer.FileSystem.FileExists(ruta) = False Then
                ' Exit Function leaves the result unset, so a missing file returns False even
                ' though the defaults were loaded.
                CargardefaultVal(Left(PRintDonde, 2))
                Exit Function
            End If

            FileOpen(1, ruta, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

            Do Until EOF(1)
                ' Mid from position 2 drops the leading "#" that the save adds. For example "#1"
                ' becomes "1", and an empty line becomes "".
                texto(interador) = Mid(LineInput(1), 2)
                interador = interador + 1

            Loop
            FileClose(1)
            ' Each string is converted implicitly to the target type. Text that cannot convert
            ' throws, and the Catch reloads the defaults.
            plantilla.Chkserie.CheckState = texto(0)
            plantilla.txtserie.Text = texto(1)
            plantilla.chkmedios.CheckState = texto(2)
            plantilla.chktotal.CheckState = texto(3)
            plantilla.chktitulo.CheckState = texto(4)
            plantilla.chkmaxitems.CheckState = texto(5)
            plantilla.chkvended.CheckState = texto(6)
            plantilla.chkcajasbul.CheckState = texto(7)
            plantilla.chktransporte.CheckState = texto(8)
            plantilla.chkblack.CheckState = texto(9)

            ' Values above 1 become 0, so "2" loads as unchecked. Negative values are not clamped
            ' here.
            If Val(texto(10)) > 1 Then
                texto(10) = CStr(0)
            End If

            plantilla.chkprefijo.CheckState = texto(10)
            plantilla.txtprefijo.Text = texto(11)
            ' Slots 12 through 18 are never read. t1 is assigned from slot 19 and again from slot
            ' 21, so slot 21 is the value that stays. The save writes t1 into both slots.
            plantilla.t1.Value = texto(19)
            plantilla.t2.Value = texto(20)
            plantilla.t1.Value = texto(21)
            plantilla.t3.Value = texto(22)
            plantilla.t4.Value = texto(23)
            plantilla.e1.Value = texto(24)
            plantilla.e2.Value = texto(25)
            plantilla.e3.Value = texto(26)
            plantilla.e4.Value = texto(27)
            plantilla.chk1.CheckState = texto(28)
            plantilla.chk2.CheckState = texto(29)
            plantilla.chk3.CheckState = texto(30)
            plantilla.chk4.CheckState = texto(31)
            plantilla.chk5.CheckState = texto(32)
            plantilla.chk6.CheckState = texto(33)
            plantilla.chk7.CheckState = texto(34)
            plantilla.c1.Value = texto(35)
            plantilla.c2.Value = texto(36)
            plantilla.c3.Value = texto(37)
            plantilla.c4.Value = texto(38)
            plantilla.c5.Value = texto(39)
            plantilla.c6.Value = texto(40)
            plantilla.c7.Value = texto(41)
            plantilla.nc1.Value = texto(42)
            plantilla.nc2.Value = texto(43)
            plantilla.nc3.Value = texto(44)
            plantilla.nc4.Value = texto(45)
            plantilla.nc5.Value = texto(46)
            plantilla.nc6.Value = texto(47)
            plantilla.nc7.Value = texto(48)
            ' A non-numeric font size, including an empty or missing line, falls back to 8.
            If Not IsNumeric(texto(49)) Then texto(49) = CStr(8)
            If Not IsNumeric(texto(50)) Then texto(50) = CStr(8)
            plantilla.tf1.Value = texto(49)
            plantilla.tf2.Value = texto(50)

            If Val(texto(51)) > 1 Then
                texto(51) = CStr(0)
            End If
            plantilla.chktipouni.CheckState = Val(texto(51))


            If Val(texto(52)) > 1 Then
                texto(52) = CStr(0)

            End If
            ' Anything under 500 becomes 600, so "450" or an empty line (Val gives 0) loads as
            ' 600.
            If Val(texto(53)) < 500 Then
                texto(53) = CStr(600)
            End If
            ' Values above 5 become 4. For example "7" loads as 4.
            If Val(texto(54)) > 5 Then
                texto(54) = CStr(4)

            End If

            plantilla.chk8.CheckState = Val(texto(52))
            plantilla.c8.Value = Val(texto(53))
            plantilla.nc8.Value = Val(texto(54))

            ' True is returned only when every line parsed and every control accepted its value.
            Abre_conf_Fact = True

        Catch ex As Exception

            ' Defaults replace whatever was partly applied. File number 1 is closed here because
            ' the exception may come after FileOpen succeeded.
            CargardefaultVal(Left(PRintDonde, 2))
            FileClose(1)
            Abre_conf_Fact = False
        End Try
    End Function


    Public Function Guarda_conf_Fact(ByVal PRintDonde As String) As Boolean

        Try
            ' mar holds 1, so the literal 1 in the PrintLine calls refers to the same file.
            Dim mar = 1

            ' OpenMode.Output creates the file or truncates an existing one, so a failure partway
            ' leaves a shortened file. The reader then fills the missing slots with defaults or
            ' clamped values.
            FileOpen(mar, RGlobaL & Empfolder & "Servicios\" & PRintDonde & ".dll", OpenMode.Output)

            PrintLine(1, "#" & plantilla.Chkserie.CheckState)
            PrintLine(1, "#" & plantilla.txtserie.Text)
            PrintLine(1, "#" & plantilla.chkmedios.CheckState)
            PrintLine(1, "#" & plantilla.chktotal.CheckState)
            PrintLine(1, "#" & plantilla.chktitulo.CheckState)
            PrintLine(1, "#" & plantilla.chkmaxitems.CheckState)
            PrintLine(1, "#" & plantilla.chkvended.CheckState)
            PrintLine(1, "#" & plantilla.chkcajasbul.CheckState)
            PrintLine(1, "#" & plantilla.chktransporte.CheckState)
            PrintLine(1, "#" & plantilla.chkblack.CheckState)
            PrintLine(1, "#" & plantilla.chkprefijo.CheckState)
            PrintLine(1, "#" & plantilla.txtprefijo.Text)

            'tamano caracter

            PrintLine(1, "#" & plantilla.Chkserie.CheckState)
            ' Together with the line before it, these seven copies of Chkserie fill slots 12
            ' through 18, which the reader skips. They exist only to keep the later positions
            ' aligned.
            PrintLine(1, "#" & plantilla.Chkserie.CheckState)
            PrintLine(1, "#" & plantilla.Chkserie.CheckState)
            PrintLine(1, "#" & plantilla.Chkserie.CheckState)
            PrintLine(1, "#" & plantilla.Chkserie.CheckState)
            PrintLine(1, "#" & plantilla.Chkserie.CheckState)
            PrintLine(1, "#" & plantilla.Chkserie.CheckState)
            'tamano de letra

            PrintLine(1, "#" & plantilla.t1.Value)
            PrintLine(1, "#" & plantilla.t2.Value)
            ' This second write of t1 lands in slot 21, the slot the reader applies to t1 last.
            PrintLine(1, "#" & plantilla.t1.Value)
            PrintLine(1, "#" & plantilla.t3.Value)
            PrintLine(1, "#" & plantilla.t4.Value)


            'alineacion
            PrintLine(1, "#" & plantilla.e1.Value)
            PrintLine(1, "#" & plantilla.e2.Value)
            PrintLine(1, "#" & plantilla.e3.Value)
            PrintLine(1, "#" & plantilla.e4.Value)


            ' negrita

            PrintLine(1, "#" & plantilla.chk1.CheckState)
            PrintLine(1, "#" & plantilla.chk2.CheckState)
            PrintLine(1, "#" & plantilla.chk3.CheckState)
            PrintLine(1, "#" & plantilla.chk4.CheckState)
            PrintLine(1, "#" & plantilla.chk5.CheckState)
            PrintLine(1, "#" & plantilla.chk6.CheckState)
            PrintLine(1, "#" & plantilla.chk7.CheckState)

            ' cols
            PrintLine(1, "#" & plantilla.c1.Value)
            PrintLine(1, "#" & plantilla.c2.Value)
            PrintLine(1, "#" & plantilla.c3.Value)
            PrintLine(1, "#" & plantilla.c4.Value)
            PrintLine(1, "#" & plantilla.c5.Value)
            PrintLine(1, "#" & plantilla.c6.Value)
            PrintLine(1, "#" & plantilla.c7.Value)

            ' nc1 through nc7 fill slots 42 through 48.
            PrintLine(1, "#" & plantilla.nc1.Value)
            PrintLine(1, "#" & plantilla.nc2.Value)
            PrintLine(1, "#" & plantilla.nc3.Value)
            PrintLine(1, "#" & plantilla.nc4.Value)
            PrintLine(1, "#" & plantilla.nc5.Value)
            PrintLine(1, "#" & plantilla.nc6.Value)
            PrintLine(1, "#" & plantilla.nc7.Value)

            'alt letra
            PrintLine(1, "#" & plantilla.tf1.Value)
            ' tf1 and tf2 occupy slots 49 and 50. Slots 51 through 54 follow in the order the
            ' reader clamps them.
            PrintLine(1, "#" & plantilla.tf2.Value)
            PrintLine(1, "#" & plantilla.chktipouni.CheckState)
            PrintLine(1, "#" & plantilla.chk8.CheckState)
            PrintLine(1, "#" & plantilla.c8.Value)
            PrintLine(1, "#" & plantilla.nc8.Value)


            ' These five copies of tf1 fill slots 55 through 59. The file therefore has 60 lines,
            ' which fits the reader's 61-slot array.
            PrintLine(1, "#" & plantilla.tf1.Value)
            PrintLine(1, "#" & plantilla.tf1.Value)


            PrintLine(1, "#" & plantilla.tf1.Value)
            PrintLine(1, "#" & plantilla.tf1.Value)
            PrintLine(1, "#" & plantilla.tf1.Value)


            FileClose(1)
            Guarda_conf_Fact = True

        Catch ex As Exception
            ' The file is closed even when FileOpen itself failed, and False tells the caller the
            ' save did not complete.
            FileClose(1)
            Guarda_conf_Fact = False

        End Try

    End Function

End Class
