Imports MySql.Data.MySqlClient

Partial Module modMaster
    ''' <summary>
    ''' Kind of support session that opened soporteDordaBex (2 and 4 hide the date and counter
    ''' repairs); 0 shows every repair.
    ''' </summary>
    Friend SS_ID As Short

    ''' <summary>
    ''' Seguro with no description to log.
    ''' </summary>
    Friend Function Seguro(ByVal CodEA As Int16) As Boolean
        Return Seguro(CodEA, "")
    End Function

#Region "Configuración local del equipo"
    ''' <summary>
    ''' Loads the station file that setup.CONF_LOCAL_CLOSE writes (one value a line after a
    ''' one-character prefix, in the order of setup.LOCAL_CONF) into the globals that the sales,
    ''' printing and device code read. Without a file the station keeps the defaults of the setup
    ''' form: it may start and end the day and invoice, with every payment method and no devices.
    ''' </summary>
    Friend Sub CONF_LOCAL_open()
        Dim TEMPo(50) As String
        Dim I As Integer
        Dim Nfile As String = RGlobaL & Empfolder & "Data\" & YoSoy & "_con.ini"
        For I = 0 To 50
            TEMPo(I) = ""
        Next
        TEMPo(0) = "1" : TEMPo(1) = "1" : TEMPo(2) = "1"
        TEMPo(16) = "Forma Libre Estandar" : TEMPo(18) = "Tipo 1" : TEMPo(25) = "0"

        If My.Computer.FileSystem.FileExists(Nfile) Then
            Dim myfile As Short = FreeFile()
            Try
                FileOpen(myfile, Nfile, OpenMode.Input)
                I = 0
                Do Until EOF(myfile) Or I > 50
                    TEMPo(I) = Mid(LineInput(myfile), 2)
                    I = I + 1
                Loop
            Catch ex As Exception
                Errores_locales(Err.Number, ex.Message, "Cargando configuración de valores locales")
            Finally
                FileClose(myfile)
            End Try
        End If

        claveBeginDay = Val(TEMPo(0)) <> 0
        prohibirfact = Val(TEMPo(1)) <> 0
        LockAllMenus = Val(TEMPo(3)) <> 0
        NoPedirCard = Val(TEMPo(4)) <> 0
        HgavBool = Val(TEMPo(7)) <> 0
        GavPuerto.Length = 0 : GavPuerto.Append(TEMPo(8))
        hDisvBool = Val(TEMPo(9)) <> 0
        DisPuerto.Length = 0 : DisPuerto.Append(TEMPo(10))
        PFpuerto.Length = 0 : PFpuerto.Append(TEMPo(11))
        hBalBool = Val(TEMPo(12)) <> 0
        BalModelo.Length = 0 : BalModelo.Append(TEMPo(13))
        BalPuerto.Length = 0 : BalPuerto.Append(TEMPo(14))
        ImpFact.Length = 0 : ImpFact.Append(TEMPo(16))
        UsandoDfacture = TEMPo(16) = "Factura Digital Dfacture"
        tipoFact.Length = 0 : tipoFact.Append(TEMPo(17))
        ImpPres.Length = 0 : ImpPres.Append(TEMPo(18))
        limpreremota.Length = 0 : limpreremota.Append(TEMPo(19))
        IMPPrefactura.Length = 0 : IMPPrefactura.Append(TEMPo(20))
        tipoImpB.Length = 0 : tipoImpB.Append(TEMPo(21))
        tipoImpA.Length = 0 : tipoImpA.Append(TEMPo(22))
        exigecontrolN = Val(TEMPo(23)) <> 0
        CoManDAR = Val(TEMPo(24)) <> 0
        ncopias1 = Val(TEMPo(25))
        TipModelCMD.Length = 0 : TipModelCMD.Append(TEMPo(26))
        ' The remote copy needs both a format ("1 - Tamaño Ticket" or "2 - Tamaño Carta") and a
        ' printer.
        tipoRemo.Length = 0 : tipoRemo.Append(TEMPo(28))
        lmodRemota = Val(TEMPo(28))
        lremotaBool = TEMPo(28) <> "" And TEMPo(19) <> ""
        hCodiBool = Val(TEMPo(29)) <> 0
        codiDesde = Val(TEMPo(30))
        PesoDesde = Val(TEMPo(31))
        CodiHasta = Val(TEMPo(33))
        PesoHasta = Val(TEMPo(34))
        VipArea.Length = 0 : VipArea.Append(If(IsNumeric(TEMPo(35)), "", TEMPo(35)))
        tipoImpC.Length = 0 : tipoImpC.Append(TEMPo(36))
        ImpReci.Length = 0
        If TEMPo(37) = "Usar Impresora Fiscal" Or TEMPo(37) = "Selección de Impresoras Instaladas" Then
            ImpReci.Append(TEMPo(37))
        ElseIf Left(TEMPo(16), 16) = "Impresora Fiscal" Then
            ImpReci.Append("Usar Impresora Fiscal")
        Else
            ImpReci.Append("Selección de Impresoras Instaladas")
        End If
        tipoImpD.Length = 0 : tipoImpD.Append(TEMPo(38))
        tipoImpE.Length = 0 : tipoImpE.Append(TEMPo(39))
        LosMediosCobros.Length = 0 : LosMediosCobros.Append(If(TEMPo(40).Length < 12, "111111111111", Trim(TEMPo(40))))
        LosMediosPagos.Length = 0 : LosMediosPagos.Append(If(TEMPo(41).Length < 12, "111111111111", Trim(TEMPo(41))))
        YesVpos = If(Val(TEMPo(42)) > 1, 0, Val(TEMPo(42)))
        WhitoutSafe = Val(TEMPo(43)) = 1
    End Sub
#End Region

#Region "Respaldos y bitácoras"
    ''' <summary>
    ''' Restore point: mysqldump (from RserverDBmysql) of database nbase into a dated folder under
    ''' ruta, or under RBackup when ruta is empty, named like backup's copies with erif in place of
    ''' the company name. True when the dump holds at least 1000 bytes, as backup.TryCheck asks.
    ''' </summary>
    Friend Function AccionBackup(ByVal ruta As String, ByVal nbase As String, ByVal erif As String) As Boolean
        Dim destino As String = If(ruta = "", RBackup, ruta)
        If destino = "" Or nbase = "" Then Return False
        If Not My.Computer.FileSystem.FileExists(RserverDBmysql & "mysqldump.exe") Then Return False
        Try
            Dim carpeta As String = destino & "Respaldo (" & Mid(SoftName.ToUpper, 17, 5) & "..) " & Replace(Replace(erif, ControlChars.Quote, ""), "'", "") & " " & _
                Today.Day & "-" & Month(Today) & "-" & Year(Today)
            If Not My.Computer.FileSystem.DirectoryExists(carpeta) Then My.Computer.FileSystem.CreateDirectory(carpeta)
            Dim ezStartInfo As New ProcessStartInfo(RserverDBmysql & "mysqldump.exe", _
                " --opt --user=""" & User_root & """ --password=""" & Password_root & """ --host=""" & Ser_localHost & """ --databases """ & nbase & """ -r """ & carpeta & "\" & dataBback & """")
            ezStartInfo.WindowStyle = ProcessWindowStyle.Hidden
            ezStartInfo.UseShellExecute = False
            Dim ezEXE As Process = Process.Start(ezStartInfo)
            ezEXE.WaitForExit(120000)
            Return My.Computer.FileSystem.GetFileInfo(carpeta & "\" & dataBback).Length >= 1000
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Punto de Restauración (" & nbase & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Appends one line to a log file, such as Cuentas\Log&lt;MMYYYY&gt;.log of the activity log.
    ''' </summary>
    Friend Sub RepoRtarXCosa(ByVal archivo As String, ByVal linea As String)
        Dim nf As Short = FreeFile()
        Try
            FileOpen(nf, archivo, OpenMode.Append)
            PrintLine(nf, linea)
        Catch ex As Exception
        Finally
            FileClose(nf)
        End Try
    End Sub

    ''' <summary>
    ''' Error log RGlobaL\Errores\Log&lt;MMYYYY&gt;.log: date, time, station, user, error number,
    ''' message and what was being done, tab-separated.
    ''' </summary>
    Friend Sub Errores_locales(ByVal enumero As String, ByVal emensaje As String, ByVal ehacia As String)
        Try
            If Not My.Computer.FileSystem.DirectoryExists(RGlobaL & "Errores\") Then My.Computer.FileSystem.CreateDirectory(RGlobaL & "Errores\")
        Catch ex As Exception
        End Try
        RepoRtarXCosa(RGlobaL & "Errores\Log" & Format(Today, "MMyyyy") & ".log", Today.Date & vbTab & TimeOfDay & vbTab & YoSoy & vbTab & UserOnline & vbTab & enumero & vbTab & emensaje & vbTab & ehacia)
    End Sub

    ''' <summary>
    ''' Reports the error that the Epson fiscal printer answered to the last command.
    ''' </summary>
    Friend Sub oN_eRROR()
        PFNerror = True
        Errores_locales(main.ComEPA.ReturnCode, "Error en Impresora Fiscal", ImpFact.ToString)
    End Sub

    ''' <summary>
    ''' Locks the program (False): the menus of HideMenus are hidden and stay so while LockAllMenus
    ''' is set; True opens them again.
    ''' </summary>
    Friend Sub Detener(ByVal truep As Boolean)
        LockAllMenus = Not truep
        HideMenus(truep)
    End Sub
#End Region

#Region "Display y Gaveta"
    ''' <summary>
    ''' Shows two 20-character lines on the customer display of this station: a serial display on
    ''' DisPuerto (COMn) or the fiscal printer's one.
    ''' </summary>
    Friend Sub DisplayLCD(ByVal linea1 As String, ByVal linea2 As String)
        If Not hDisvBool Then Exit Sub
        Try
            If Left(DisPuerto.ToString, 3) = "COM" Then
                If main.PrtDisplay.IsOpen Then main.PrtDisplay.Close()
                main.PrtDisplay.PortName = DisPuerto.ToString
                main.PrtDisplay.BaudRate = 9600
                main.PrtDisplay.Open()
                ' Form feed clears the display, then the two lines follow each other.
                main.PrtDisplay.Write(Chr(12) & Left(linea1 & Space(20), 20) & Left(linea2 & Space(20), 20))
                main.PrtDisplay.Close()
            ElseIf DisPuerto.ToString = "** Usar Impresora Fiscal **" And Pfiscal Then
                Dim mifisc As New fiscales
                mifisc.SET_DisplayVisor(ImpFact.ToString, linea1, linea2)
            End If
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Display (" & DisPuerto.ToString & ")")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the cash drawer on GavPuerto: a serial drawer (COMn), one behind the invoice printer
    ''' or the fiscal printer's one. After a sale (0) it opens only where the station enables it;
    ''' Abrir Cajón (1) always asks for it.
    ''' </summary>
    Friend Sub Gaveta(Optional ByVal manual As Integer = 0)
        If Not HgavBool And manual = 0 Then Exit Sub
        Try
            If Left(GavPuerto.ToString, 3) = "COM" Then
                If main.PrGaveta.IsOpen Then main.PrGaveta.Close()
                main.PrGaveta.PortName = GavPuerto.ToString
                main.PrGaveta.BaudRate = 9600
                main.PrGaveta.Open()
                main.PrGaveta.Write(Chr(27) & "p0" & Chr(25) & Chr(250))
                main.PrGaveta.Close()
            ElseIf GavPuerto.ToString = "Mediante Impresora NO FISCAL" Then
                Dim prt As New Facturacion
                prt.GavetaByPrinter(tipoFact.ToString)
            ElseIf Pfiscal Then
                Dim mifisc As New fiscales
                mifisc.Set_GavetaRj11(ImpFact.ToString, 1)
            End If
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Gaveta (" & GavPuerto.ToString & ")")
        End Try
    End Sub
#End Region

#Region "Productos y Clientes"
    ''' <summary>
    ''' Text of an INSERT that copies product bfind to a branch database (CrearVariosSuc), or "" when
    ''' the product does not exist here.
    ''' </summary>
    Friend Function Get_StrucForCreateProductos(ByVal bfind As String) As String
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return ""
        Try
            Dim cmd As New MySqlCommand("select * FROM productos where pcode = @pcode;", CoN)
            cmd.Parameters.AddWithValue("@pcode", If(bfind, ""))
            Dim fila As New DataTable
            Dim adp As New MySqlDataAdapter(cmd)
            adp.Fill(fila)
            CN_Close(CoN)
            If fila.Rows.Count = 0 Then Return ""
            Dim nombres As New List(Of String)
            For Each col As DataColumn In fila.Columns
                nombres.Add(col.ColumnName)
            Next
            Return TextoInsert("productos", nombres.ToArray(), fila.Rows(0).ItemArray)
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' INSERT text with literal values, for statements that go to a branch as text.
    ''' </summary>
    Private Function TextoInsert(ByVal tabla As String, ByVal nombres() As String, ByVal valores() As Object) As String
        Dim textos As New List(Of String)
        For Each v As Object In valores
            If v Is Nothing OrElse IsDBNull(v) Then
                textos.Add("NULL")
            ElseIf TypeOf v Is String Then
                textos.Add("'" & MySqlHelper.EscapeString(v) & "'")
            Else
                textos.Add(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
            End If
        Next
        Return "INSERT INTO " & tabla & " (" & Join(nombres, ", ") & ") VALUES (" & Join(textos.ToArray(), ", ") & ");"
    End Function

    Private Function NumCli(ByVal valor As Object) As Double
        If IsNumeric(valor) Then Return CDbl(valor) Else Return 0
    End Function

    ''' <summary>
    ''' Saves a new customer (modo 0), or with modo 1 only leaves the INSERT text in AquiCopiasParam
    ''' for a branch (Get_StrucForCreateClientes). The arguments follow the customer form; those
    ''' that the callers always leave empty or 0 have no column.
    ''' </summary>
    Friend Function CrearClientesNew(ByVal modo As Integer, ByVal crif As String, ByVal cnombre As String, ByVal cdireccion As String, ByVal otro5 As String, ByVal otro6 As String, _
        ByVal ctelefono As String, ByVal ccorreo As String, ByVal cobservaciones As String, ByVal cestado As Integer, ByVal caplicaiva As Integer, ByVal otro12 As String, ByVal otro13 As String, _
        ByVal cdeuda As Object, ByVal cpagado As Object, ByVal ccompras As Object, ByVal cultimacompra As Object, ByVal cfechainicio As String, ByVal cfechaulcompra As String, ByVal cfechapago As String, _
        ByVal cidvende As String, ByVal cvende1 As String, ByVal civendefijo As Integer, ByVal otro24 As Object, ByVal otro25 As Object, ByVal ciafavor As Object, ByVal cigrupo As Integer, _
        ByVal otro28 As Object, ByVal otro29 As Object, ByVal cvendesimp As Integer, ByVal otro31 As String, ByVal otro32 As String, ByVal otro33 As Object, ByVal otro34 As Object, ByVal otro35 As Object, _
        ByVal otro36 As String, ByVal otro37 As String, ByVal otro38 As String, ByVal otro39 As String, ByVal otro40 As Object, ByVal otro41 As String, _
        ByVal ccontribuy As Integer, ByVal cidentifica As Integer, ByVal cjuridic As Integer) As Boolean
        Dim nombres() As String = {"crif", "cnombre", "cdireccion", "ctelefono", "ccorreo", "cobservaciones", "cestado", "caplicaiva", "cdeuda", "cpagado", "ccompras", "cultimacompra", _
                                   "cfechainicio", "cfechaulcompra", "cfechapago", "cidvende", "cvende1", "civendefijo", "ciafavor", "cigrupo", "cvendesimp", "ccontribuy", "cidentifica", "cjuridic"}
        Dim valores() As Object = {crif, cnombre, cdireccion, ctelefono, ccorreo, cobservaciones, cestado, caplicaiva, NumCli(cdeuda), NumCli(cpagado), NumCli(ccompras), NumCli(cultimacompra), _
                                   cfechainicio, cfechaulcompra, cfechapago, cidvende, cvende1, civendefijo, NumCli(ciafavor), cigrupo, cvendesimp, ccontribuy, cidentifica, cjuridic}
        If modo = 1 Then
            AquiCopiasParam.Length = 0
            AquiCopiasParam.Append(TextoInsert("clientes", nombres, valores))
            Return True
        End If

        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return False
        Try
            Dim cmd As New MySqlCommand("INSERT INTO clientes (" & Join(nombres, ", ") & ") VALUES (@" & Join(nombres, ", @") & ");", CoN)
            For I As Integer = 0 To nombres.Length - 1
                cmd.Parameters.AddWithValue("@" & nombres(I), valores(I))
            Next
            cmd.ExecuteNonQuery()
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Creando Cliente (" & crif & ")")
            MsgBox("¡No se pudo almacenar el Cliente!" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Clientes")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds a movement to the product's history of the year, Data\inh\&lt;code&gt;&lt;year&gt;.d3x,
    ''' in the columns of invent's report: date, document, detail, quantity in, unit cost, quantity
    ''' out, amount out and the stock after the movement.
    ''' </summary>
    Friend Sub Hist_comprasSave(ByVal lfecha As String, ByVal ldoc As String, ByVal ldetalle As String, ByVal lentra As Double, ByVal lcosto As Double, ByVal lsale As Double, ByVal lmonto As Double, ByVal lcode As String)
        Dim existe As String = ""
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Try
                Dim cmd As New MySqlCommand("select pexiste FROM productos where pcode = @pcode;", CoN)
                cmd.Parameters.AddWithValue("@pcode", lcode)
                Dim ex1 As Object = cmd.ExecuteScalar()
                If ex1 IsNot Nothing AndAlso Not IsDBNull(ex1) Then existe = CDbl(ex1)
            Catch ex As Exception
            End Try
            CN_Close(CoN)
        End If
        Try
            Dim carpeta As String = RGlobaL & Empfolder & "Data\inh\"
            If Not My.Computer.FileSystem.DirectoryExists(carpeta) Then My.Computer.FileSystem.CreateDirectory(carpeta)
            RepoRtarXCosa(carpeta & lcode & Year(CDate(eformatTime(lfecha))) & ".d3x", lfecha & vbTab & ldoc & vbTab & ldetalle & vbTab & lentra & vbTab & lcosto & vbTab & lsale & vbTab & lmonto & vbTab & existe)
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Histórico del producto (" & lcode & ")")
        End Try
    End Sub
#End Region
End Module
