' Loads a stored sales document (invoice, credit note or debit note) into the Emisiones form,
' saves and reloads its line items as encoded text files, provides a reversible character-shift
' string transform, and reads place or table data for the ventas form. MostrarMyDoducumento drives
' the main path: it reads the document header from the ventas table, closes the connection, then
' calls AbrirVentaV for the line items and PayProtocolDetails_open for payments. AbrirVentaV and
' GuardModfactV read and write the same 15-column tab-separated line format through Correo. The
' database functions share module-level myData, myCommand, myAdapter and CoN; each opens with
' ConectaLe and calls CN_Close on every exit path. Both file functions use file number 1, so only
' one of them can have a file open at a time.
Partial Module modMaster

#Region "variables globales del sistema"

#End Region

#Region "buscar factura"
    Friend Function MostrarMyDoducumento(ndoc As String, eltipo As String, FechaSearch As String, PorPedido As Boolean) As Boolean
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Return False
        Else
            Dim sqlcondi As String
            myData = New DataTable
            myCommand.Connection = CoN
            Dim condifecha As String
            ' With PorPedido False the lookup matches fpedid; with True it matches fnumero.
            sqlcondi = "fpedid"
            If PorPedido Then
                sqlcondi = "fnumero"
            End If
            ' An empty FechaSearch leaves the date filter out, so any date matches.
            condifecha = ""
            If FechaSearch <> "" Then
                condifecha = "and fdate ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(FechaSearch) & "'"
            End If
            myCommand.CommandText = "select * from ventas where " & sqlcondi & " ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ndoc) & "' and ftipo ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(eltipo) & "'" & condifecha & ";"
            Try
                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(myData)
                ' Only the first matching row is used; any further matches are ignored.
                If myData.Rows.Count > 0 Then
                    Emisiones.lfecha.Text = myData.Rows(0).Item("fdate").ToString
                    Emisiones.lvence.Text = myData.Rows(0).Item("fvencimiento").ToString
                    Emisiones.lhora.Text = myData.Rows(0).Item("fhora").ToString
                    Emisiones.lequipo.Text = myData.Rows(0).Item("fequipo").ToString
                    Emisiones.ltipo.Text = myData.Rows(0).Item("ftipo").ToString
                    Emisiones.lbltipo.Text = myData.Rows(0).Item("ftransporte").ToString
                    Emisiones.lbltable.Text = myData.Rows(0).Item("fidvende").ToString
                    Dim elpedid As String
                    elpedid = myData.Rows(0).Item("fpedid").ToString
                    Emisiones.lblpedido.Text = elpedid
                    Emisiones.ldoc.Text = myData.Rows(0).Item("fnumero").ToString
                    Emisiones.lcondicion.Text = myData.Rows(0).Item("fcondicion").ToString
                    Emisiones.lctrl.Text = myData.Rows(0).Item("fnfact2").ToString
                    Emisiones.lserial.Text = myData.Rows(0).Item("ffctcontrol").ToString
                    Emisiones.lusuario.Text = myData.Rows(0).Item("fuser").ToString
                    Emisiones.lbluid.Text = myData.Rows(0).Item("fuuid").ToString
                    Emisiones.lblidcliente.Text = Val(myData.Rows(0).Item("fclienteid").ToString)
                    Emisiones.lblcliente.Text = myData.Rows(0).Item("fclienten").ToString
                    Emisiones.lblrif.Text = myData.Rows(0).Item("fclienterif").ToString
                    Emisiones.lbldiri.Text = myData.Rows(0).Item("fclientedir").ToString
                    Emisiones.lbltele.Text = myData.Rows(0).Item("fclientetele").ToString
                    Emisiones.lblemail.Text = ""
                    Emisiones.lblvendedor.Text = myData.Rows(0).Item("fvende").ToString
                    Emisiones.lextras.Text = myData.Rows(0).Item("fmensaje").ToString
                    Emisiones.lblcosto.Text = Reemplazardecimales(myData.Rows(0).Item("fcostot").ToString)
                    ' Each amount passes through Reemplazardecimales before CDbl and is then
                    ' rounded to decTot places. A value that cannot be converted throws, which
                    ' reaches the Catch and returns False.
                    Emisiones.lblb1.Text = System.Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("fbase1").ToString)), decTot)
                    Emisiones.lblb2.Text = System.Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("fbase2").ToString)), decTot)
                    Emisiones.lblb3.Text = System.Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("fbase3").ToString)), decTot)
                    Emisiones.lblexento.Text = System.Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("fexento").ToString)), decTot)
                    Emisiones.lbli1.Text = System.Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("fiva1").ToString)), decTot)
                    Emisiones.lbli2.Text = System.Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("fiva2").ToString)), decTot)
                    Emisiones.lbli3.Text = System.Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("fiva3").ToString)), decTot)
                    Emisiones.lblIva1.Text = System.Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("feliva4").ToString)), decTot)
                    Emisiones.lblporser.Text = System.Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("fprec").ToString)), decTot)
                    Emisiones.lblprd.Text = System.Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("fpdesc").ToString)), decTot)
                    Emisiones.lblserv1.Text = System.Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("frecargo").ToString)), decTot)
                    Emisiones.lbldesc1.Text = System.Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("fdescuento").ToString)), decTot)
                    Emisiones.lblpropinas.Text = System.Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("facumul").ToString)), decTot)
                    Emisiones.lbltotal.Text = System.Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("ftotal").ToString)), decTot)
                    Emisiones.lblcheckpos.Text = Val(myData.Rows(0).Item("fcheckpos").ToString)
                    ' An ftipo other than the three handled below keeps "FCT" for the payment
                    ' lookup and leaves the window title and affected-document labels as they
                    ' were.
                    Dim eTdo As String = "FCT"
                    If myData.Rows(0).Item("ftipo").ToString = "FCT" Then
                        'la factura
                        Emisiones.Text = "Detalles de Factura"
                        Emisiones.lafec.Text = ""
                        Emisiones.ldateafec.Text = ""
                        eTdo = "FCT"
                    ElseIf myData.Rows(0).Item("ftipo").ToString = "NCD" Then
                        'la NotaC
                        Emisiones.Text = "Detalles de Nota de Credito"
                        Emisiones.ldateafec.Text = myData.Rows(0).Item("fvencimiento").ToString
                        Emisiones.lafec.Text = myData.Rows(0).Item("fnafec").ToString
                        eTdo = "NCD"
                    ElseIf myData.Rows(0).Item("ftipo").ToString = "NDB" Then
                        'la NotaD
                        Emisiones.Text = "Detalles de Nota de Debito"
                        Emisiones.ldateafec.Text = myData.Rows(0).Item("fvencimiento").ToString
                        Emisiones.lafec.Text = myData.Rows(0).Item("fnafec").ToString
                        eTdo = "NDB"
                    End If

                    ' The header is already copied to the form, so the connection is closed before
                    ' the file reads that follow.
                    CN_Close(CoN)
                    ' The subfolder name is the last four characters of the date just shown, plus
                    ' a backslash. The result of PayProtocolDetails_open is not checked, so True
                    ' depends only on the line-item file being read.
                    If AbrirVentaV(elpedid, eltipo, Right(Emisiones.lfecha.Text, 4) & "\") Then
                        PayProtocolDetails_open(0, elpedid, eTdo, Right(Emisiones.lfecha.Text, 4) & "\")
                        Return True
                    Else
                        Return False

                    End If
                Else
                    CN_Close(CoN)
                    Return False
                End If
            Catch ex2 As Exception
                CN_Close(CoN)
                Return False
            End Try
        End If
    End Function
#End Region

#Region "funciones generales"
    ''' <summary>
    ''' Each character code is shifted up by the matching key character's code plus 64, wrapping by
    ''' 256 once the sum passes 255. For example, "A" (65) with key "B" (66) gives 65+66+64 = 195.
    ''' An empty key returns the text unchanged.
    ''' </summary>
    Friend Function EncryptStr(ByVal S As String, ByVal p As String) As String
        Dim B As Integer, D As Integer
        Dim Indx As Integer, Encry1 As String

        Encry1 = ""
        If Len(p) > 0 Then
            For Indx = 1 To Len(S)
                B = Asc(Mid$(S, Indx, 1))
                ' Past the key's length, the key position is (Indx Mod Len(p)) + 1. With a
                ' 3-character key, positions 4, 5 and 6 use key characters 2, 3 and 1.
                If Indx > Len(p) Then
                    D = Asc(Mid$(p, ((Indx Mod Len(p)) + 1), 1))
                Else
                    D = Asc(Mid$(p, Indx, 1))
                End If
                B = B + D + 64
                If B > 255 Then B = B - 256
                Encry1 = Encry1 + Chr(B)
            Next
        Else
            Encry1 = S
        End If

        EncryptStr = Encry1

    End Function

    ''' <summary>
    ''' Reverses EncryptStr, provided the key and the same key-position rule are used. For example,
    ''' 195 with key "B" gives 195-66-64 = 65, which is "A". A negative result is moved back into
    ''' range by adding 256.
    ''' </summary>
    Friend Function UnEncryptStr(ByVal S As String, ByVal p As String) As String
        Dim B As Integer, D As Integer
        Dim Indx As Integer, Encry1 As String

        Encry1 = ""
        If Len(p) > 0 Then
            For Indx = 1 To Len(S)
                B = Asc(Mid$(S, Indx, 1))
                If Indx > Len(p) Then
                    D = Asc(Mid$(p, ((Indx Mod Len(p)) + 1), 1))
                Else
                    D = Asc(Mid$(p, Indx, 1))
                End If
                B = B - D - 64
                If Sgn(B) = -1 Then B = 256 + B
                Encry1 = Encry1 + Chr(B)
            Next Indx
        Else
            Encry1 = S
        End If

        UnEncryptStr = Encry1

    End Function
#End Region

#Region "manejo de archivos"
    ''' <summary>
    ''' Reads the line items into Emisiones.db1. It first tries the file in the dated subfolder,
    ''' then falls back to the same name directly under Ventas.
    ''' </summary>
    Friend Function AbrirVentaV(ByVal nfile As String, ByVal ante As String, ndate As String) As Boolean
        ' The dated folder is created even though this function only reads from it.
        If Not My.Computer.FileSystem.DirectoryExists(RGlobaL & Empfolder & "Ventas\" & ndate) Then
            My.Computer.FileSystem.CreateDirectory(RGlobaL & Empfolder & "Ventas\" & ndate)
        End If
        Dim nomfile As String
        nomfile = RGlobaL & Empfolder & "Ventas\" & ndate & ante & nfile & ".low"
        If Not My.Computer.FileSystem.FileExists(nomfile) Then
            nomfile = RGlobaL & Empfolder & "Ventas\" & ante & nfile & ".low"
        End If
        Dim txt2 As System.Text.StringBuilder = New System.Text.StringBuilder

        ' The grid is initialised and emptied before loading, so a failed read leaves it partly
        ' filled or empty, never mixed with earlier rows.
        eLocal_inicia(Emisiones.db1)
        Emisiones.db1.Rows.Clear()
        Try
            FileOpen(1, nomfile, OpenMode.Input)
            Dim codes As Correo = New Correo
            Do While Not EOF(1)

                Dim interno(17) As String
                txt2.Length = 0
                txt2.Append(codes.DesEncriptarCadena(LineInput(1)))
                ' Four extra tabs are appended so that a line with at least 11 fields still yields
                ' indices up to 14. A shorter line makes indexing fail, which ends in the Catch
                ' and returns False.
                interno = Split(txt2.ToString & vbTab & vbTab & vbTab & vbTab, vbTab)
                '             codigo                           detalles              
                Emisiones.db1.Rows.Add(interno(0), interno(1), interno(2), _
                           Reemplazardecimales(interno(3)), Reemplazardecimales(interno(4)), _
                           interno(5), interno(6), interno(7), interno(8), Reemplazardecimales(interno(9)), _
                           interno(10), interno(11), interno(12), interno(13), interno(14))
            Loop
            FileClose(1)
            ' Totals are recalculated only after every line has loaded.
            Emisiones.autosumaEmisiones()
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

#End Region

#Region "base de datos"
    ''' <summary>
    ''' Writes every row of the grid passed in as obji, which must be a DataGridView or DirectCast
    ''' throws. Each row becomes one encoded line of 15 tab-separated cells, in the format
    ''' AbrirVentaV reads. The file is always written in the dated subfolder, and OpenMode.Output
    ''' replaces any existing file of that name.
    ''' </summary>
    Friend Function GuardModfactV(obji As Object, ByVal nfile As String, ByVal ante As String, ndate As String) As Boolean

        Dim dbA As DataGridView = DirectCast(obji, DataGridView)
        If Not My.Computer.FileSystem.DirectoryExists(RGlobaL & Empfolder & "Ventas\" & ndate) Then
            My.Computer.FileSystem.CreateDirectory(RGlobaL & Empfolder & "Ventas\" & ndate)
        End If
        Dim nomfile As String
        nomfile = RGlobaL & Empfolder & "Ventas\" & ndate & ante & nfile & ".low"
        Try
            FileOpen(1, nomfile, OpenMode.Output)
            Dim codes As Correo = New Correo
            For i = 0 To dbA.Rows.Count - 1
                PrintLine(1, codes.EncriptarCadena(dbA.Item(0, i).Value & vbTab & dbA.Item(1, i).Value & vbTab & dbA.Item(2, i).Value & vbTab & Reemplazardecimales(dbA.Item(3, i).Value) & vbTab & _
                                                   Reemplazardecimales(dbA.Item(4, i).Value) & vbTab & dbA.Item(5, i).Value & vbTab & dbA.Item(6, i).Value & vbTab & _
                                                   dbA.Item(7, i).Value & vbTab & dbA.Item(8, i).Value & vbTab & Reemplazardecimales(dbA.Item(9, i).Value) & vbTab & _
                                                   dbA.Item(10, i).Value & vbTab & dbA.Item(11, i).Value & vbTab & dbA.Item(12, i).Value & _
                                                   vbTab & dbA.Item(13, i).Value & vbTab & dbA.Item(14, i).Value))
            Next
            FileClose(1)
            Return True
        Catch ex As Exception
            ' The failure is reported through Errores_locales before returning False, unlike the
            ' reading functions, which fail silently.
            Errores_locales(Err.Number, ex.Message, "Guardando factura " & ante)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
#End Region

#Region "Restaurant"
    ''' <summary>
    ''' Fills the ventas form from the npide row matching place type eup and place number maP. It
    ''' returns False when there is no row or an error occurs.
    ''' </summary>
    Friend Function GetDataPlaces(eup As Int16, maP As Integer) As Boolean
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Return False
        Else
            Try

                myData = New DataTable
                myCommand.Connection = CoN
                myCommand.CommandText = "select nmesa, ncuenta, nname, nmeso, nfecha, ndcto, ndcto1, nprserv, nprserv1, ndir, ndespa, nici, ntel, ntime FROM npide where ntipoi = '" & eup & "' and nmesa = '" & maP & "' ;"
                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(myData)
                If myData.Rows.Count = 0 Then
                    CN_Close(CoN)
                    Return False
                End If
                ventas.lblncliente.Text = myData.Rows(0).Item("nname").ToString
                ' The place name is cut to its first 25 characters.
                ventas.lblmesname.Text = Left(myData.Rows(0).Item("nmeso").ToString, 25)
                ' The client tag is cleared on every successful read. lblmesname.Tag is only
                ' rewritten when nname is not empty, so otherwise it keeps its previous value.
                ventas.lblncliente.Tag = ""
                If myData.Rows(0).Item("nname").ToString <> "" Then
                    ' For type 3 the tag holds seven pipe-separated fields in the order name,
                    ' nici, ndir, ndespa, nfecha, ntime, ntel. Other types store only name|nici.
                    If eup = 3 Then 'delivery
                        ventas.lblmesname.Tag = myData.Rows(0).Item("nname").ToString & "|" & _
                            myData.Rows(0).Item("nici").ToString & "|" & _
                            myData.Rows(0).Item("ndir").ToString & "|" & myData.Rows(0).Item("ndespa").ToString _
                            & "|" & myData.Rows(0).Item("nfecha").ToString & "|" & myData.Rows(0).Item("ntime").ToString & "|" & _
                            myData.Rows(0).Item("ntel").ToString
                        ' An ncuenta of 5 applies only to type 3 rows and marks the client tag
                        ' with "BL-FCT-DEL".
                        If Val(myData.Rows(0).Item("ncuenta").ToString) = 5 Then
                            ventas.lblncliente.Tag = "BL-FCT-DEL"
                        End If
                    Else
                        ventas.lblmesname.Tag = myData.Rows(0).Item("nname").ToString & "|" & myData.Rows(0).Item("nici").ToString
                    End If
                End If
                ' An ncuenta of 2 sets ventas.PorIrme to 1 for any place type, whether or not a
                ' name is present.
                If Val(myData.Rows(0).Item("ncuenta").ToString) = 2 Then ventas.PorIrme = 1 'si sale desde pagar
                CN_Close(CoN)
                Return True
            Catch ex As Exception
                CN_Close(CoN)
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Returns a compact "name|place|flag" string for the same npide row instead of touching the
    ''' form, for example "X|Terraza|True". An st value that CBool cannot convert throws and yields
    ''' "", the same result as a missing row or a failed connection.
    ''' </summary>
    Friend Function GetDataPlaces_local(eup As Int16, maP As Integer) As String
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Return ""
        Else
            Try
                myData = New DataTable
                myCommand.Connection = CoN
                myCommand.CommandText = "select nmesa, ncuenta, nname, nmeso, nfecha, ndir, ndespa, nici, st FROM npide where ntipoi = '" & eup & "' and nmesa = '" & maP & "' ;"
                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(myData)
                If myData.Rows.Count = 0 Then
                    CN_Close(CoN)
                    Return ""
                End If
                Dim sp As String
                sp = myData.Rows(0).Item("nname").ToString & "|" & Left(myData.Rows(0).Item("nmeso").ToString, 25) & "|" & CBool(myData.Rows(0).Item("st").ToString)
                CN_Close(CoN)
                Return sp
            Catch ex As Exception
                CN_Close(CoN)
                Return ""
            End Try
        End If

    End Function
#End Region

End Module
