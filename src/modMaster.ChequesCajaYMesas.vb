' Records cheque and cash-drawer movements and moves open table and bar accounts into the
' database. Cheques and foreign-currency cash entries are appended as tab-separated lines to
' monthly files under the global company "Servicios" folder, and cash totals are adjusted on the
' diario1 row. MutarMesasyBarras reads per-place values from imesas or ibarras and writes npide
' headers. It then calls AbrirCuentaViejayMutar, which decrypts each place's .red file and inserts
' its item lines into npedido through AddProdenPlaces. SiExiste and MutarMesasyBarras share the
' module-level CoN, myCommand, myAdapter and myData objects, so each closes the connection before
' another query reconnects.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Text
Imports MySql.Data.MySqlClient

Partial Module modMaster



    ''' <summary>
    ''' Appends one cheque line to a monthly file and returns True once it is written; an empty
    ''' cheque number writes nothing and returns False.
    ''' </summary>
    Friend Function Ad_Cheque_mov(ByVal nro As String, ByVal bancona As String, _
                       ByVal valorToTal As Double, ByVal simboly As Short, ByVal cfecha As String, ByVal ref As Integer, ByVal concept As String) As Boolean

        If (nro = "") Then Return False
        ' The file name carries the month with two digits, then a dash, then the year, so month 3
        ' gives "03-" plus the year, and each month gets its own .cqs file.
        Dim dFecha As Date = eformatTime(cfecha)
        Dim fe As String = Format(Val(dFecha.Month), "00") & "-" & dFecha.Year
        Dim valu As Short
        Dim streamTprime As String = RGlobaL & Empfolder & "Servicios\CHK" & fe & ".cqs"
        valu = FreeFile()
        Try

            FileOpen(valu, streamTprime, OpenMode.Append)

            ' The fields are written in this order: date, symbol, number, bank, total, ref and
            ' concept.
            PrintLine(valu, cfecha & vbTab & simboly & vbTab & nro & vbTab & bancona & vbTab & valorToTal & vbTab & ref & vbTab & concept)

            FileClose(valu)

            Return True

        Catch ex As Exception
            FileClose(valu)
            Return False
        Finally
            FileClose(valu)
        End Try


    End Function

    ''' <summary>
    ''' Returns True only when successful movements outnumber failed ones, so zero movements or a
    ''' tie returns False.
    ''' </summary>
    Friend Function ADD_CashReport(ByVal detalle As String, ByVal tip As String, ByVal elmonto As Double, ByVal describelo As String, ByVal tipoaccion As Integer) As Boolean
        Dim cont_er As Integer = 0
        Dim cont_tx As Integer = 0

        If tipoaccion = 1 Then
            Dim sa() As String
            Dim a As Integer
            ' In the detail string, records are separated by "|" and the fields of each record by
            ' "*". Each record holds the currency, the amount in that currency, the rate and the
            ' total.
            If detalle.Length > 5 Then
                Try


                    sa = Split(detalle, "|")
                    ' The last split segment is skipped, so each record needs a trailing "|". For
                    ' example, "A*10*2*20|B*5*1*5|" splits into three parts and makes two calls.
                    For a = LBound(sa) To UBound(sa) - 1

                        Dim Av() As String = Split(sa(a), "*")

                        ' A record with fewer than four fields raises an index error, and the
                        ' whole call returns False even if earlier records were already posted.
                        If Ad_Cash_mov(tipoaccion, tip, Av(0), Av(1), Av(2), Av(3), main.lblfecaja.Text, describelo) = True Then
                            cont_tx += 1
                        Else
                            cont_er += 1
                        End If
                    Next
                Catch ex As Exception
                    Return False
                End Try
            End If

        ElseIf tipoaccion = 2 Then
            If Ad_Cash_mov(tipoaccion, tip, Mone.ToString(), elmonto, 0, elmonto, main.lblfecaja.Text, describelo) = True Then
                cont_tx += 1
            Else
                cont_er += 1
            End If
        Else
            ' Every other action value, including 0 for plain cash, posts a single movement in the
            ' current currency Mone with rate 0.
            If Ad_Cash_mov(tipoaccion, tip, Mone.ToString(), elmonto, 0, elmonto, main.lblfecaja.Text, describelo) = True Then
                cont_tx += 1
            Else
                cont_er += 1
            End If
        End If
        If cont_tx > cont_er Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' The operator text in tip (for example "+" or "-") goes straight into the SQL expression. A
    ''' total of 12,5 with tip "+" builds "cashvalue=cashvalue+12.5" once the decimal comma is
    ''' replaced.
    ''' </summary>
    Friend Function Ad_Cash_mov(ByVal tipoaccion As Integer, _
             ByVal tip As String, ByVal moneda As String, _
               ByVal ValorMoneda As Double, ByVal ValorCambio As Double, _
                    ByVal Valortotal As Double, ByVal cfecha As String, ByVal concept As String) As Boolean

        Dim ExE As Boolean = False
        If tipoaccion = 0 Then
            ExE = False


            ExE = CrearVarios("UPDATE diario1 SET cashvalue=cashvalue" & tip & Replace(Valortotal, ",", ".") & ";")

            If ExE = True Then
                Return True
            Else
                Return False
            End If

        ElseIf tipoaccion = 1 Then


            ' Foreign cash changes othervalueone by the amount in that currency, not by the
            ' converted total.
            ExE = CrearVarios("UPDATE diario1 SET othervalueone=othervalueone" & tip & Replace(ValorMoneda, ",", ".") & ";")

            If ExE = True Then
                ' The foreign-cash log line starts with "{" and gets a trailing 0 field when it is
                ' written.
                Dim ext As String = "{" & cfecha & vbTab & tip & vbTab & moneda & vbTab & ValorMoneda & vbTab & ValorCambio & vbTab & Valortotal & vbTab & concept

                Dim dFecha As Date = eformatTime(cfecha)
                Dim fe As String = Format(Val(dFecha.Month), "00") & "-" & dFecha.Year
                Dim valu As Short
                Dim streamTprime As String = RGlobaL & Empfolder & "Servicios\SpDifMoney" & fe & ".dat"
                valu = FreeFile()
                Try
                    FileOpen(valu, streamTprime, OpenMode.Append)

                    PrintLine(valu, ext & vbTab & 0)

                    FileClose(valu)

                    ExE = True
                Catch ex As Exception
                    FileClose(valu)
                    ' If this file write fails, the function returns False even though the diario1
                    ' update has already run.
                    ExE = False
                Finally
                    FileClose(valu)
                End Try


            End If


        ElseIf tipoaccion = 2 Then


            ' Any action value other than 0, 1 or 2 leaves ExE False, so the function returns
            ' False.
            ExE = CrearVarios("UPDATE diario1 SET othervaluetwo=othervaluetwo" & tip & Replace(Valortotal, ",", ".") & ";")

        End If

        If ExE = True Then
            Return True
        Else
            Return False
        End If


    End Function
    ''' <summary>
    ''' Returns -1 when at least one place was moved and its source table dropped, and 0 otherwise;
    ''' a zero count or a failed connection exits with the default 0.
    ''' </summary>
    Friend Function MutarMesasyBarras(ByVal maP As Short, ByVal eup As Char) As Integer
        '  eup = M (mesa), B(Barra)
        '  bUsco EN MySqlModule IN BBdd IF eSTA LA MESA , BARRESA EN USO (LO QUE ES lo MISMO) 
        If maP = 0 Then Exit Function
        If Not (ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)) Then Exit Function
        Dim r As StringBuilder = New StringBuilder
        Dim q As Short
        For q = 1 To maP
            ' With maP = 3 and eup "M", the list is "M1, M2, M3, ", and the trailing ", " is
            ' removed below.
            r.Append(eup & CStr(q) & ", ")
        Next
        myData = New DataTable
        myCommand.Connection = CoN
        Dim ti As Short
        ' Any eup other than "M" reads ibarras and uses type 1.
        If eup = "M" Then
            myCommand.CommandText = "select " & r.ToString.Remove(r.Length - 2, 2) & " FROM imesas;"
            ti = 0
        Else
            myCommand.CommandText = "select " & r.ToString.Remove(r.Length - 2, 2) & " FROM ibarras;"
            ti = 1
        End If

        Dim cont As Integer = 0
        Dim x() As String
        Dim y() As String
        Dim s As Integer = 0
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            ReDim x(maP)
            ReDim y(maP)

            If myData.Rows.Count = 0 Then
                CN_Close(CoN)
                Return 0
            End If
            ' resultado
            For w As Integer = 1 To maP
                ' Only the first row is read. Places whose value is above zero are collected, with
                ' their number in x and their value in y, packed from index 0 and counted by s.
                If Val(myData.Rows(0).Item(eup & CStr(w)).ToString) > 0 Then

                    x(s) = CStr(w)
                    y(s) = Val(myData.Rows(0).Item(eup & CStr(w)).ToString)
                    s = s + 1

                End If
            Next

            ' The shared connection is closed here because SiExiste calls ConectaLe again with the
            ' same CoN.
            CN_Close(CoN)
            If s > 0 Then

                For w As Integer = 0 To s - 1
                    ' An existing npide row for this place and type is updated; otherwise a new
                    ' row is inserted with empty names and a false status.
                    Dim res As Boolean = SiExiste(CInt(x(w)), ti)

                    Dim Str As String

                    If res = True Then
                        If CDbl(y(w)) = 0 Then
                            Str = "DELETE FROM npide where nmesa ='" & x(w) & "' and ntipoi = '" & ti & ";"

                        Else
                            Str = "UPDATE npide SET ncuenta=" & y(w) & ", nname='', nmeso='', st=false where nmesa =" & x(w) & " and ntipoi =" & ti & ";"
                        End If
                    Else
                        Str = "insert into npide (nmesa, ntipoi, ncuenta, nname, nmeso, nfecha, st) values(" & _
                            x(w) & "," & ti & "," & y(w) & "," & "'','','',false);"
                    End If
                    If CrearVarios(Str) = True Then
                        ' The old account file is imported only after the npide row has been
                        ' written successfully.
                        res = AbrirCuentaViejayMutar(x(w), eup)
                        If res = True Then cont += 1
                    End If

                Next


                If cont > 0 Then

                    ' The source table is dropped as soon as any one place succeeds, even if other
                    ' places failed.
                    If eup = "M" Then
                        CrearVarios("drop table imesas ;", 1)
                    Else
                        CrearVarios("drop table ibarras ;", 1)
                    End If
                    Return -1
                Else
                    Return 0

                End If

            Else
                Return 0
            End If

        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try


    End Function

    ''' <summary>
    ''' Places numbered 0 read from the local root, and all others read from the global root. The
    ''' file name is the first letter of ltipo plus the number, for example "M4.red".
    ''' </summary>
    Friend Function AbrirCuentaViejayMutar(ByVal ante As Short, ByVal ltipo As String) As Boolean
        'va cuenta
        Dim ln As String
        If ante = 0 Then
            ln = RLocaL & Empfolder & "RCust\" & Left(ltipo, 1) & CStr(ante) & ".red"
        Else
            ln = RGlobaL & Empfolder & "RCust\" & Left(ltipo, 1) & CStr(ante) & ".red"
        End If
        If My.Computer.FileSystem.FileExists(ln) = False Then Return False
        Dim l As New StringBuilder
        Try
            ' The fixed file number 1 is used, so this function must not run while another handle
            ' uses number 1.
            FileOpen(1, ln, OpenMode.Input)

            Dim J As Integer = 0
            Dim cuentas As Integer = 0

            Dim cor As New Correo

            Do While EOF(1) = False
                Dim rd(17) As String

                l.Length = 0
                l.Append(cor.DesEncriptarCadena(LineInput(1)))
                ' Four extra tabs are added so that short lines still split into enough fields for
                ' the lower indexes.
                rd = Split(l.ToString & vbTab & vbTab & vbTab & vbTab, vbTab)

                Select Case rd(0)
                    Case "g1", "g2"

                        Dim tipoNum As Integer
                        Dim lcue As Integer
                        If Left(ltipo, 1) = "M" Then tipoNum = 0 Else tipoNum = 1
                        ' A "g1" line goes to account 0 and a "g2" line to account 1. Lines with
                        ' any other tag are ignored and are not counted.
                        If rd(0) = "g1" Then lcue = 0 Else If rd(0) = "g2" Then lcue = 1
                        If AddProdenPlaces(CInt(ante), tipoNum, lcue, CDbl(rd(1)), rd(2), rd(3), CDbl(rd(4)), CDbl(rd(5)), rd(6), rd(7), rd(8), Val(rd(9)), _
                                         CDbl(rd(10)), Val(rd(11)), rd(12), rd(13), rd(14), rd(15), JalvaFen.YoSoy, "", 0, 0) = True Then J += 1
                        cuentas += 1

                End Select
            Loop
            FileClose(1)
            ' The file is deleted only when every item line was inserted, so a partial failure
            ' keeps the file for another attempt. The function still returns True in that case.
            If J = cuentas Then My.Computer.FileSystem.DeleteFile(ln)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try

    End Function
    Friend Function AddProdenPlaces(ByVal lmesa As Integer, ByVal ltipoi As Integer, ByVal lcuenta As Integer, ByVal lcant As Double, ByVal lcode As String, ByVal ldescribe As String, ByVal lprecio As Double, _
                              ByVal lsubtotal As Double, ByVal liva As String, ByVal lmedida As String, ByVal ldeparta As String, _
                              ByVal lden As Integer, ByVal lcosto As Double, ByVal lcmd As Integer, ByVal lcmdr As String, _
                              ByVal cont1 As String, ByVal cont2 As String, ByVal cont3 As String, ByVal equipo As String, ByVal lmsgk As String, _
                              ByVal nser As Double, ByVal ndesc As Double) As Boolean

        ' ndesc fills ndesc1 and nser fills nserv1, even though the parameters come in the
        ' opposite order. equipo goes into lempty and lmsgk into lmsg.
        Dim scmd As String = "INSERT INTO npedido (lmesa, ltipoi, lcuenta, lcant, lcode, ldescribe, lprecio, lsubtotal, " & _
                             "liva, lmedida, ldeparta, lden, lcosto, lcmd, lcmdr, lcont1, lcont2, lcont3, " & _
            "lempty, lmsg, ndesc1, nserv1) values(" & lmesa & "," & _
                     ltipoi & "," & lcuenta & "," & Replace(lcant, ",", ".") & ",'" & EscaparSql(lcode) & "','" & _
                    EscaparSql(ldescribe) & "'," & Replace(lprecio, ",", ".") & "," & Replace(lsubtotal, ",", ".") & ",'" & EscaparSql(liva) & "','" & _
                      EscaparSql(lmedida) & "','" & EscaparSql(ldeparta) & "'," & lden & "," & Replace(lcosto, ",", ".") & "," & _
                      lcmd & ",'" & EscaparSql(lcmdr) & "','" & EscaparSql(cont1) & "','" & EscaparSql(cont2) & "','" & EscaparSql(cont3) & "','" & EscaparSql(equipo) & "','" & EscaparSql(lmsgk) & "'," & Replace(ndesc, ",", ".") & "," & Replace(nser, ",", ".") & ");"


        If CrearVarios(scmd) = True Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Function EscaparSql(ByVal valor As String) As String
        ' Nothing becomes an empty string, and other text is passed to MySqlHelper.EscapeString,
        ' which escapes quotes and backslashes.
        If valor Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(valor)
    End Function

    ''' <summary>
    ''' Here eup is the place number and maP is the type (0 for tables, 1 for bars), as
    ''' MutarMesasyBarras passes them. A connection failure or a query error also returns False.
    ''' </summary>
    Friend Function SiExiste(ByVal eup As Integer, ByVal maP As Short) As Boolean
        If Not (ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)) Then Return False

        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select nmesa FROM npide where nmesa =" & eup & " and ntipoi = " & maP & ";"

        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            If myData.Rows.Count = 0 Then
                CN_Close(CoN)
                Return False
            Else
                CN_Close(CoN)
                Return True

            End If

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function
    Friend Function MOstrarProdenDepart(ByVal coddepart As Integer) As Boolean

        With BuscaFacil

            .Text = "Productos en Departamento (" & coddepart & ")"
            ' The department code is passed to the BuscaFacil form through Tag before the form is
            ' shown as a modal dialog.
            .Tag = coddepart
            .ShowDialog()

        End With

    End Function
    Friend Function MOstrarSoloDepart() As Boolean

        With BuscaFacil

            .Text = "Departamentos"
            ' Tag is set to an empty string rather than a department code.
            .Tag = ""
            .ShowDialog()

        End With

    End Function

End Module
