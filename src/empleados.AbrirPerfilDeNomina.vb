' Loads saved payroll-profile settings into this employee form, and derives day and hour costs
' from a base salary. CONF_Perfil_Open is the entry point. If the older profile file exists, it
' first runs CONF_Perfil_OpenOlder, which empties emprofile, recreates up to ten salary profiles
' from the file and relinks employees to them through GetlastIDProfilesueldos. That file is
' deleted only once CONF_perfil_closed also succeeds. The newer profile file is then read into the
' same text and combo boxes, the calculation combos are normalized by alumbraPerfil and Plantillar
' is called; both readers drop each line's first character and give each field meaning by line
' position.
Partial Public Class empleados
    Inherits System.Windows.Forms.Form

#Region "CONF Perfil"
    ''' <summary>
    ''' Reads the older-format profile file, rebuilds the emprofile table from it and fills the form
    ''' controls. Returns False if any step throws, including reading past the array.
    ''' </summary>
    Private Function CONF_Perfil_OpenOlder() As Boolean

        Dim rutaperfil = RGlobaL & Empfolder & "Data\" & "perfilE_01_.dat"


        ' Slots 0 to 110. A file with more lines throws while reading, and that happens before the
        ' DELETE below, so an oversized file fails without touching the database.
        Dim Empleado(110) As String
        Dim Pos As Integer

        Dim policlonicas1 As String()
        Dim policlonicas2 As String()
        Dim policlonicas3 As String()
        Dim policlonicas4 As String()
        Dim policlonicas5 As String()
        Dim policlonicas6 As String()
        Dim policlonicas7 As String()
        Dim policlonicas8 As String()
        Dim policlonicas9 As String()
        Dim policlonicas10 As String()

        Dim newidperfil As Integer


        ' FreeFile gives an unused file number; both the success path and the Catch close it.
        Dim ArchEmp As Short = FreeFile()

        Try
            FileOpen(ArchEmp, rutaperfil, OpenMode.Input)
            'Leyendo hasta final
            While Not EOF(ArchEmp)
                ' Mid(..., 2) drops the first character of each line, and an empty line yields "".
                ' Slots past the last line read stay Nothing.
                Empleado(Pos) = Mid((LineInput(ArchEmp)), 2)
                Pos = Pos + 1
            End While

            policlonicas1 = {Empleado(0), Empleado(6), Empleado(9), Empleado(12)}
            policlonicas2 = {Empleado(1), Empleado(7), Empleado(10), Empleado(13)}
            policlonicas3 = {Empleado(2), Empleado(8), Empleado(11), Empleado(14)}
            policlonicas4 = {Empleado(51), Empleado(57), Empleado(60), Empleado(63)}
            policlonicas5 = {Empleado(52), Empleado(58), Empleado(61), Empleado(64)}
            policlonicas6 = {Empleado(53), Empleado(59), Empleado(62), Empleado(65)}

            policlonicas7 = {Empleado(77), Empleado(85), Empleado(89), Empleado(93)}
            policlonicas8 = {Empleado(78), Empleado(86), Empleado(90), Empleado(94)}
            policlonicas9 = {Empleado(79), Empleado(87), Empleado(91), Empleado(95)}
            policlonicas10 = {Empleado(80), Empleado(88), Empleado(92), Empleado(96)}

            Dim nperfil As Integer = 0




            ' The table is emptied before any profile is inserted, so emprofile ends up holding
            ' only the groups recreated below. The inserts still run if this call returns False.
            If CrearVarios("DELETE FROM emprofile;", 1) Then
                nperfil += 1
            End If

            ' IsNumeric is False for Nothing or "", so a group whose line is missing is skipped,
            ' as is one whose value is zero or negative. For example, "0" passes the first test
            ' but not the second.
            If IsNumeric(policlonicas1(0)) Then
                If policlonicas1(0) > 0 Then
                    Dim nivelsueldo As Double = 0
                    ' A missing or non-numeric level falls back to 0, while fields 1 and 2 go
                    ' through Val, which also yields 0 for text.
                    If IsNumeric(policlonicas1(3)) Then
                        nivelsueldo = policlonicas1(3)
                    End If

                    If CreatePerfilSueldo("Sueldo Base 1", policlonicas1(0), Val(policlonicas1(1)), Val(policlonicas1(2)), nivelsueldo, 0, 0, 0) Then
                        Dim vcadenapadre As String
                        ' Reads max(emprid) straight after the insert and takes that as the new
                        ' profile's id. For example, if it returns 7, employees labelled "Sueldo
                        ' Base 1" are relabelled "7-Sueldo Base".
                        newidperfil = GetlastIDProfilesueldos()
                        vcadenapadre = newidperfil & "-" & "Sueldo Base"
                        ' The WHERE uses exact equality, so this update does not touch rows
                        ' labelled "Sueldo Base 10". If CreatePerfilSueldo returns False, the
                        ' employees keep their old label.
                        CrearVarios("UPDATE employes SET emsueldotxt='" & vcadenapadre & "' where emsueldotxt='Sueldo Base 1';")
                    End If

                End If
            End If


            If IsNumeric(policlonicas2(0)) Then
                If policlonicas2(0) > 0 Then
                    Dim nivelsueldo As Double = 0
                    If IsNumeric(policlonicas2(3)) Then
                        nivelsueldo = policlonicas2(3)
                    End If

                    If CreatePerfilSueldo("Sueldo Base 2", policlonicas2(0), Val(policlonicas2(1)), Val(policlonicas2(2)), nivelsueldo, 0, 0, 0) Then
                        Dim vcadenapadre As String
                        newidperfil = GetlastIDProfilesueldos()
                        vcadenapadre = newidperfil & "-" & "Sueldo Base"
                        CrearVarios("UPDATE employes SET emsueldotxt='" & vcadenapadre & "' where emsueldotxt='Sueldo Base 2';")
                    End If

                End If
            End If
            If IsNumeric(policlonicas3(0)) Then
                If policlonicas3(0) > 0 Then
                    Dim nivelsueldo As Double = 0
                    If IsNumeric(policlonicas3(3)) Then
                        nivelsueldo = policlonicas3(3)
                    End If
                    If CreatePerfilSueldo("Sueldo Base 3", policlonicas3(0), Val(policlonicas3(1)), Val(policlonicas3(2)), nivelsueldo, 0, 0, 0) Then
                        Dim vcadenapadre As String
                        newidperfil = GetlastIDProfilesueldos()
                        vcadenapadre = newidperfil & "-" & "Sueldo Base"
                        CrearVarios("UPDATE employes SET emsueldotxt='" & vcadenapadre & "' where emsueldotxt='Sueldo Base 3';")
                    End If

                End If
            End If

            If IsNumeric(policlonicas4(0)) Then
                If policlonicas4(0) > 0 Then
                    Dim nivelsueldo As Double = 0
                    If IsNumeric(policlonicas4(3)) Then
                        nivelsueldo = policlonicas4(3)
                    End If
                    If CreatePerfilSueldo("Sueldo Base 4", policlonicas4(0), Val(policlonicas4(1)), Val(policlonicas4(2)), nivelsueldo, 0, 0, 0) Then
                        Dim vcadenapadre As String
                        newidperfil = GetlastIDProfilesueldos()
                        vcadenapadre = newidperfil & "-" & "Sueldo Base"
                        CrearVarios("UPDATE employes SET emsueldotxt='" & vcadenapadre & "' where emsueldotxt='Sueldo Base 4';")
                    End If

                End If
            End If
            If IsNumeric(policlonicas5(0)) Then
                If policlonicas5(0) > 0 Then
                    Dim nivelsueldo As Double = 0
                    If IsNumeric(policlonicas5(3)) Then
                        nivelsueldo = policlonicas5(3)
                    End If
                    If CreatePerfilSueldo("Sueldo Base 5", policlonicas5(0), Val(policlonicas5(1)), Val(policlonicas5(2)), nivelsueldo, 0, 0, 0) Then
                        Dim vcadenapadre As String
                        newidperfil = GetlastIDProfilesueldos()
                        vcadenapadre = newidperfil & "-" & "Sueldo Base"
                        CrearVarios("UPDATE employes SET emsueldotxt='" & vcadenapadre & "' where emsueldotxt='Sueldo Base 5';")
                    End If

                End If
            End If
            If IsNumeric(policlonicas6(0)) Then
                If policlonicas6(0) > 0 Then
                    Dim nivelsueldo As Double = 0
                    If IsNumeric(policlonicas6(3)) Then
                        nivelsueldo = policlonicas6(3)
                    End If
                    If CreatePerfilSueldo("Sueldo Base 6", policlonicas6(0), Val(policlonicas6(1)), Val(policlonicas6(2)), nivelsueldo, 0, 0, 0) Then
                        Dim vcadenapadre As String
                        newidperfil = GetlastIDProfilesueldos()
                        vcadenapadre = newidperfil & "-" & "Sueldo Base"
                        CrearVarios("UPDATE employes SET emsueldotxt='" & vcadenapadre & "' where emsueldotxt='Sueldo Base 6';")
                    End If

                End If
            End If

            If IsNumeric(policlonicas7(0)) Then
                If policlonicas7(0) > 0 Then
                    Dim nivelsueldo As Double = 0
                    If IsNumeric(policlonicas7(3)) Then
                        nivelsueldo = policlonicas7(3)
                    End If
                    If CreatePerfilSueldo("Sueldo Base 7", policlonicas7(0), Val(policlonicas7(1)), Val(policlonicas7(2)), nivelsueldo, 0, 0, 0) Then
                        Dim vcadenapadre As String
                        newidperfil = GetlastIDProfilesueldos()
                        vcadenapadre = newidperfil & "-" & "Sueldo Base"
                        CrearVarios("UPDATE employes SET emsueldotxt='" & vcadenapadre & "' where emsueldotxt='Sueldo Base 7';")
                    End If

                End If
            End If

            If IsNumeric(policlonicas8(0)) Then
                If policlonicas8(0) > 0 Then
                    Dim nivelsueldo As Double = 0
                    If IsNumeric(policlonicas8(3)) Then
                        nivelsueldo = policlonicas8(3)
                    End If
                    If CreatePerfilSueldo("Sueldo Base 8", policlonicas8(0), Val(policlonicas8(1)), Val(policlonicas8(2)), nivelsueldo, 0, 0, 0) Then
                        Dim vcadenapadre As String
                        newidperfil = GetlastIDProfilesueldos()
                        vcadenapadre = newidperfil & "-" & "Sueldo Base"
                        CrearVarios("UPDATE employes SET emsueldotxt='" & vcadenapadre & "' where emsueldotxt='Sueldo Base 8';")

                    End If

                End If
            End If

            If IsNumeric(policlonicas9(0)) Then
                If policlonicas9(0) > 0 Then
                    Dim nivelsueldo As Double = 0
                    If IsNumeric(policlonicas9(3)) Then
                        nivelsueldo = policlonicas9(3)
                    End If
                    If CreatePerfilSueldo("Sueldo Base 9", policlonicas9(0), Val(policlonicas9(1)), Val(policlonicas9(2)), nivelsueldo, 0, 0, 0) Then
                        Dim vcadenapadre As String
                        newidperfil = GetlastIDProfilesueldos()
                        vcadenapadre = newidperfil & "-" & "Sueldo Base"
                        CrearVarios("UPDATE employes SET emsueldotxt='" & vcadenapadre & "' where emsueldotxt='Sueldo Base 9';")

                    End If

                End If
            End If

            If IsNumeric(policlonicas10(0)) Then
                If policlonicas10(0) > 0 Then
                    Dim nivelsueldo As Double = 0
                    If IsNumeric(policlonicas10(3)) Then
                        nivelsueldo = policlonicas10(3)
                    End If
                    If CreatePerfilSueldo("Sueldo Base 10", policlonicas10(0), Val(policlonicas10(1)), Val(policlonicas10(2)), nivelsueldo, 0, 0, 0) Then
                        Dim vcadenapadre As String
                        newidperfil = GetlastIDProfilesueldos()
                        vcadenapadre = newidperfil & "-" & "Sueldo Base"
                        CrearVarios("UPDATE employes SET emsueldotxt='" & vcadenapadre & "' where emsueldotxt='Sueldo Base 10';")

                    End If

                End If
            End If




            ' Three blocks of eight lines (18-25, 28-35, 38-45) fill the tx, txp and txa boxes;
            ' the two lines between blocks are not read.
            tx1.Text = Empleado(18)
            tx2.Text = Empleado(19)
            tx3.Text = Empleado(20)
            tx4.Text = Empleado(21)
            tx5.Text = Empleado(22)
            tx6.Text = Empleado(23)
            tx7.Text = Empleado(24)
            tx8.Text = Empleado(25)


            txp1.Text = Empleado(28)
            txp2.Text = Empleado(29)
            txp3.Text = Empleado(30)
            txp4.Text = Empleado(31)
            txp5.Text = Empleado(32)
            txp6.Text = Empleado(33)
            txp7.Text = Empleado(34)
            txp8.Text = Empleado(35)

            txa1.Text = Empleado(38)
            txa2.Text = Empleado(39)
            txa3.Text = Empleado(40)
            txa4.Text = Empleado(41)
            txa5.Text = Empleado(42)
            txa6.Text = Empleado(43)
            txa7.Text = Empleado(44)
            txa8.Text = Empleado(45)


            ' Text is set here rather than Value, so an out-of-range number does not throw after
            ' emprofile has been rewritten.
            numax1.Text = Empleado(48)
            numax2.Text = Empleado(49)
            numax3.Text = Empleado(50)


            cmcal1.Text = Empleado(69)
            cmcal2.Text = Empleado(70)
            cmcal3.Text = Empleado(71)
            cmcal4.Text = Empleado(72)
            cmcal5.Text = Empleado(73)
            cmcal6.Text = Empleado(74)
            cmcal7.Text = Empleado(75)
            cmcal8.Text = Empleado(76)


            Pos = 0
            FileClose(ArchEmp)
            Return True
        Catch ex As Exception
            ' An exception after the DELETE leaves emprofile emptied and only partly refilled.
            ' Because False is returned, CONF_Perfil_Open keeps the old file, and the next open
            ' repeats the whole migration.
            FileClose(ArchEmp)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Returns the highest emprid in emprofile, or 0 if the connection cannot be opened or the
    ''' query throws. It shares the class-level myData, myCommand, myAdapter and CoN with the rest
    ''' of the form.
    ''' </summary>
    Function GetlastIDProfilesueldos() As Integer
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return 0
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select max(emprid) from emprofile;"

        myAdapter.SelectCommand = myCommand

        Try
            Dim value As Integer = 0
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                ' On an empty table MAX still returns one row holding NULL. DBNull.ToString gives
                ' "" and Val("") is 0, so the result is 0.
                value = Val(myData.Rows(0).Item(0).ToString)
            End If
            ' The connection is closed in both branches before returning.
            CN_Close(CoN)
            Return value
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Returns True only when the newer profile file was read. If that file is absent, Exit
    ''' Function returns the Boolean default, False, even after a successful migration.
    ''' </summary>
    Private Function CONF_Perfil_Open() As Boolean
        Dim rutaperfil = RGlobaL & Empfolder & "Data\" & "perfilE_01_.dat"
        If My.Computer.FileSystem.FileExists(rutaperfil) Then
            ' The old file is deleted and the warning shown only when both the migration and
            ' CONF_perfil_closed return True. Otherwise the file stays and is migrated again on
            ' the next call.
            If CONF_Perfil_OpenOlder() Then
                If CONF_perfil_closed() Then
                    My.Computer.FileSystem.DeleteFile(rutaperfil)
                    MsgBox("¡Los parametros de sueldo han cambiado, debe verificar el ajuste de los sueldos!", MsgBoxStyle.Exclamation, "Nuevos Perfiles de Sueldo")
                End If
            End If


        End If

        ' Read after the migration, so when both files exist these values overwrite the ones
        ' CONF_Perfil_OpenOlder put into the controls.
        rutaperfil = RGlobaL & Empfolder & "Data\" & "perfilE_01E_.dat"
        If Not My.Computer.FileSystem.FileExists(rutaperfil) Then
            Exit Function
        End If

        ' Slots 0 to 65; a longer file throws while reading and the Catch returns False.
        Dim Empleado(65) As String
        Dim Pos As Integer


        Try
            ' Uses the fixed file number 1 rather than FreeFile, and closes it in both branches.
            FileOpen(1, rutaperfil, OpenMode.Input)
            'Leyendo hasta final
            While Not EOF(1)
                Empleado(Pos) = Mid((LineInput(1)), 2)
                Pos = Pos + 1
            End While

            ' The text boxes are laid out in blocks of ten lines: 0-9 for tx, 10-19 for txp and
            ' 20-29 for txa.
            tx1.Text = Empleado(0)
            tx2.Text = Empleado(1)
            tx3.Text = Empleado(2)
            tx4.Text = Empleado(3)
            tx5.Text = Empleado(4)
            tx6.Text = Empleado(5)
            tx7.Text = Empleado(6)
            tx8.Text = Empleado(7)

            tx8.Text = Empleado(8)
            tx8.Text = Empleado(9)


            txp1.Text = Empleado(10)
            txp2.Text = Empleado(11)
            txp3.Text = Empleado(12)
            txp4.Text = Empleado(13)
            txp5.Text = Empleado(14)
            txp6.Text = Empleado(15)
            txp7.Text = Empleado(16)
            txp8.Text = Empleado(17)

            txp8.Text = Empleado(18)
            txp8.Text = Empleado(19)

            txa1.Text = Empleado(20)
            txa2.Text = Empleado(21)
            txa3.Text = Empleado(22)
            txa4.Text = Empleado(23)
            txa5.Text = Empleado(24)
            txa6.Text = Empleado(25)
            txa7.Text = Empleado(26)
            txa8.Text = Empleado(27)

            txa8.Text = Empleado(28)
            txa8.Text = Empleado(29)

            numax1.Text = Empleado(30)
            numax2.Text = Empleado(31)
            numax3.Text = Empleado(32)


            cmcal1.Text = Empleado(33)
            cmcal2.Text = Empleado(34)
            cmcal3.Text = Empleado(35)
            cmcal4.Text = Empleado(36)
            cmcal5.Text = Empleado(37)
            cmcal6.Text = Empleado(38)
            cmcal7.Text = Empleado(39)
            cmcal8.Text = Empleado(40)


            Pos = 0
            FileClose(1)
            ' The combos are normalized after the file is closed and before Plantillar runs.
            alumbraPerfil()
            Plantillar()
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Forces each of the eight calculation combos to one of four accepted texts, defaulting to
    ''' "1.Mensual".
    ''' </summary>
    Sub alumbraPerfil()
        ' A text can equal at most one of the four strings, so the Xor chain is True exactly when
        ' one matches. For example, "" matches none, Not makes it True, and the combo is reset to
        ' "1.Mensual".
        If Not (cmcal1.Text = "1.Mensual" Xor cmcal1.Text = "3.Semanal" Xor cmcal1.Text = "2.Trimestral" Xor cmcal1.Text = "4.Integral") Then cmcal1.Text = "1.Mensual"
        If Not (cmcal2.Text = "1.Mensual" Xor cmcal2.Text = "3.Semanal" Xor cmcal2.Text = "2.Trimestral" Xor cmcal2.Text = "4.Integral") Then cmcal2.Text = "1.Mensual"

        If Not (cmcal3.Text = "1.Mensual" Xor cmcal3.Text = "3.Semanal" Xor cmcal3.Text = "2.Trimestral" Xor cmcal3.Text = "4.Integral") Then cmcal3.Text = "1.Mensual"

        If Not (cmcal4.Text = "1.Mensual" Xor cmcal4.Text = "3.Semanal" Xor cmcal4.Text = "2.Trimestral" Xor cmcal4.Text = "4.Integral") Then cmcal4.Text = "1.Mensual"
        If Not (cmcal5.Text = "1.Mensual" Xor cmcal5.Text = "3.Semanal" Xor cmcal5.Text = "2.Trimestral" Xor cmcal5.Text = "4.Integral") Then cmcal5.Text = "1.Mensual"
        If Not (cmcal6.Text = "1.Mensual" Xor cmcal6.Text = "3.Semanal" Xor cmcal6.Text = "2.Trimestral" Xor cmcal6.Text = "4.Integral") Then cmcal6.Text = "1.Mensual"

        If Not (cmcal7.Text = "1.Mensual" Xor cmcal7.Text = "3.Semanal" Xor cmcal7.Text = "2.Trimestral" Xor cmcal7.Text = "4.Integral") Then cmcal7.Text = "1.Mensual"

        If Not (cmcal8.Text = "1.Mensual" Xor cmcal8.Text = "3.Semanal" Xor cmcal8.Text = "2.Trimestral" Xor cmcal8.Text = "4.Integral") Then cmcal8.Text = "1.Mensual"

    End Sub

#End Region
    ''' <summary>
    ''' Recomputes the cost-per-day, hours-per-week and cost-per-hour labels from txtsueldobase,
    ''' nhorasxdia and ndiasxsemana.
    ''' </summary>
    Sub calsuma()
        Dim bProcede As Boolean = False


        ' Text that is not numeric, including "", is replaced in the box itself with 0 before the
        ' comparison below.
        If Not IsNumeric(txtsueldobase.Text) Then


            txtsueldobase.Text = 0

        End If

        ' The string is converted for the numeric comparison, so a zero or negative salary sets
        ' all three labels to 0.
        If txtsueldobase.Text > 0 Then
            bProcede = True
        End If



        If Not bProcede Then
            lblcostopordia.Text = 0
            lblhorasporsemana.Text = 0
            lblcostoporhora.Text = 0

        Else

            ' Assumes a 30-day month and rounds to decTot places; for example, 3000 gives 100.
            lblcostopordia.Text = Math.Round(CDbl(txtsueldobase.Text / 30), decTot)

            ' For example, 8 hours a day and 5 days a week give 40.
            lblhorasporsemana.Text = Math.Round(nhorasxdia.Value * ndiasxsemana.Value, decTot)

            ' Divides the already-rounded day cost, not the raw quotient. For example, a base of
            ' 1000 with decTot 2 gives 33.33 a day, and dividing by 8 hours gives 4.16625, shown
            ' as 4.17.
            lblcostoporhora.Text = Math.Round(CDbl(lblcostopordia.Text / nhorasxdia.Value), decTot)

        End If

    End Sub
End Class
