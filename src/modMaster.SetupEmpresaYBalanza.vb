' Loads the company setup row from the FIJOS table into module-level settings and applies it when
' the company starts or restarts. It also checks a fiscal registration against a license lookup
' and reads a weight from a serial scale. ReinicioEmpresa drives startup: it checks the database
' version, calls CargarSetupValues, opens local configuration, then sets menus, the fiscal printer
' and the activation state from the globals CargarSetupValues filled. FindRifHeres rewrites
' RifEmpresa and NombreEmpresa from the lookup result. BalanzaNumber configures main.PrTBalanza
' for the chosen scale model, sends that model's request and returns what PrDataReceived reads
' back.
Option Explicit On
Option Infer Off
Imports System.Data
Imports MySql.Data.MySqlClient
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports Microsoft.Win32.SafeHandles
Partial Module modMaster

    ''' <summary>
    ''' Returns False when the connection fails or FIJOS is empty; otherwise it reads only row 0 and
    ''' returns True. There is no Catch, so a failed fill or conversion propagates to the caller
    ''' after the Finally closes the connection.
    ''' </summary>
    Public Function CargarSetupValues() As Boolean

        ' ConectaLe must succeed first because myCommand is bound to CoN just below.
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return False


        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "Select hdbmysqlversion, hempresaf, hregistro, hdireccion, htelefono, hotros, hmensaje1, hmensaje2, hmensaje3, hmensaje4, hmensaje5, hvende, himprire, hservicio, hmesas, hbarras, " & _
                                "hvacio1, hvacio2, hmasdesc, htipocontribuye, hiva1, hiva2, hiva3, hiva4, hiva5, hiva6, hfmone1, hfmone2, hfmone3, hvmone2, hvmone3, hndecr, hndect, hdec, hmil, hinv1, hinv2, hinv3, hinv4, hinv5, hinv6, hinv7, hinv8, hinv9, hinv10, hinv11, hinv12, hinv13, hinv14, hinv15, " & _
                                "hinv16, hinv17, hinv18, hinv19, hinv20, hinv21, hinv22, hinter, hinter2, hinter3, hse1, hse2, hse3, hse4, hse5, hse6, hse7, hse8, hse9, hse10, hback1, hback2, hback3, hback4, hmodifica, husuer, hidpais, hpor, hpor1, hcountry, hmonsim, hivareten FROM FIJOS;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            If myData.Rows.Count = 0 Then
                CN_Close(CoN)
                MsgBox("No se encuentra la Base de Datos", vbCritical + vbSystemModal, "No existe Base de datos")
                Return False
            End If
            decRen = myData.Rows(0)("hndecr").ToString()
            decTot = myData.Rows(0)("hndect").ToString()
            CoContribuy(Val(myData.Rows(0)("htipocontribuye").ToString()))
            ' Tax rates, the service charge, the currency factors and the retained IVA all pass
            ' through Reemplazardecimales before assignment; a new numeric column should go
            ' through it too so parsing stays consistent.
            Iva1 = Reemplazardecimales(myData.Rows(0)("hiva1").ToString())
            Iva2 = Reemplazardecimales(myData.Rows(0)("hiva2").ToString())
            Iva3 = Reemplazardecimales(myData.Rows(0)("hiva3").ToString())
            Iva4 = Reemplazardecimales(myData.Rows(0)("hiva4").ToString())
            Iva5 = Reemplazardecimales(myData.Rows(0)("hiva5").ToString())
            Iva6 = Reemplazardecimales(myData.Rows(0)("hiva6").ToString())
            d10 = Reemplazardecimales(myData.Rows(0)("hservicio").ToString())
            ' Each global StringBuilder is cleared with Length = 0 before Append, so a reload
            ' replaces the earlier text instead of adding to it.
            Mone.Length = 0 : Mone.Append(myData.Rows(0)("hfmone1").ToString())
            Mone1.Length = 0 : Mone1.Append(myData.Rows(0)("hfmone2").ToString())
            Mone2.Length = 0 : Mone2.Append(myData.Rows(0)("hfmone3").ToString())
            vmone1 = Reemplazardecimales(myData.Rows(0)("hvmone2").ToString())
            vmone2 = Reemplazardecimales(myData.Rows(0)("hvmone3").ToString())
            MeRetienenIVA = Reemplazardecimales(myData.Rows(0)("hivareten").ToString())
            Max_des = myData.Rows(0)("hmasdesc").ToString()
            MdescU = myData.Rows(0)("hse2").ToString()
            DevAceptada = myData.Rows(0)("hse1").ToString()
            exOpera = myData.Rows(0)("hse3").ToString()
            PertToMOvePlaces = myData.Rows(0)("hse4").ToString()
            ' ModVpos is reset to 0 on every load, whatever the stored data holds.
            ModVpos = 0
            LovenDen = myData.Rows(0)("hvende").ToString()
            ObligaMes = myData.Rows(0)("hvacio1").ToString()
            ' Flag columns read through Val become True for any nonzero numeric text; empty or
            ' non-numeric text gives 0 and so False, e.g. "1" is True and "" is False.
            PvpEnOtraMOneda = Not Val(myData.Rows(0)("hinv22").ToString()) = 0
            NombreEmpresa.Length = 0 : NombreEmpresa.Append(myData.Rows(0)("hempresaf").ToString())
            RifEmpresa.Length = 0
            ' A registration starting with "%" is stored encrypted: Remove(0, 1) strips the marker
            ' and Correo.DesEncriptarCadena decrypts the rest. Any other value is used as stored.
            If Microsoft.VisualBasic.Left(myData.Rows(0)("hregistro").ToString(), 1) = "%" Then
                Dim mail1 As New Correo
                RifEmpresa.Append(mail1.DesEncriptarCadena(myData.Rows(0)("hregistro").ToString().Remove(0, 1)))
            Else
                RifEmpresa.Append(myData.Rows(0)("hregistro").ToString())
            End If
            DirEmpresa.Length = 0 : DirEmpresa.Append(myData.Rows(0)("hdireccion").ToString())
            TelEmpresa.Length = 0 : TelEmpresa.Append(myData.Rows(0)("htelefono").ToString())
            mensajeOtro.Length = 0 : mensajeOtro.Append(myData.Rows(0)("hotros").ToString())
            mensajeFac.Length = 0 : mensajeFac.Append(myData.Rows(0)("hmensaje1").ToString())
            mensajePre.Length = 0 : mensajePre.Append(myData.Rows(0)("hmensaje2").ToString())
            MensajeOrden.Length = 0 : MensajeOrden.Append(myData.Rows(0)("hmensaje3").ToString())
            MensajeFiscal1.Length = 0 : MensajeFiscal1.Append(myData.Rows(0)("hmensaje4").ToString())
            MensajeFiscaltodo.Length = 0 : MensajeFiscaltodo.Append(myData.Rows(0)("hmensaje5").ToString())
            If Not NombreEmpresa.ToString() = myData.Rows(0)("hempresaf").ToString() Then NombreEmpresa.Append(myData.Rows(0)("hempresaf").ToString())
            ' Only the first 70 characters of the company name go into the window title.
            main.Text = "Sistemas DordaBex Restaurant - Ver.  1.0.49 - 23MR20  " + Microsoft.VisualBasic.Left(NombreEmpresa.ToString(), 70) + ".. Usuario: ( " + UsuarioDiario + ").."

            main.lblempresa.Text = "Empresa: " & NombreEmpresa.ToString() & " "
            If WhereIam Then
                main.lblremoto.Text = "Empresa Remota"
            Else
                main.lblremoto.Text = "Empresa Local"
            End If

            main.INVOCALISTA()

            'INVENTARIO
            impfindia = myData.Rows(0)("himprire").ToString
            yesIva = myData.Rows(0)("hinv1").ToString
            cmdalfact = myData.Rows(0)("hinv3").ToString
            yesMes = myData.Rows(0)("hinv4").ToString
            yesBar = myData.Rows(0)("hinv5").ToString
            yesDeliv = myData.Rows(0)("hinv13").ToString
            DesactivarCTRS = myData.Rows(0)("hinv6").ToString
            Pantalla1 = myData.Rows(0)("hinv7").ToString
            BlimiteC = myData.Rows(0)("hinv8").ToString
            SinEx = myData.Rows(0)("hinv9").ToString
            PredBs2 = myData.Rows(0)("hinv10").ToString
            ClaveParaPrefactura = Not Val(myData.Rows(0)("hinv11").ToString) = 0
            MaxDelivery = myData.Rows(0)("hinv12").ToString
            SucurRed = myData.Rows(0)("hinv14").ToString
            claveendday = Not Val(myData.Rows(0)("hinv15").ToString) = 0
            YesCupon = Not Val(myData.Rows(0)("hinv16").ToString) = 0
            SiGroupMathProdutcs = myData.Rows(0)("hinv21").ToString

            EnvMail = myData.Rows(0)("hinter").ToString
            EnvMail1 = myData.Rows(0)("hinter2").ToString
            EnvMail2 = myData.Rows(0)("hinter3").ToString
            MkBack = myData.Rows(0)("hback1").ToString
            MkBack1 = myData.Rows(0)("hback2").ToString
            MkBack2 = myData.Rows(0)("hback3").ToString
            MkBack3 = myData.Rows(0)("hback4").ToString
            IntCountry.Length = 0 : IntCountry.Append(myData.Rows(0)("hcountry").ToString)

            ' Val gives 0 for empty or non-numeric text, and the defaults below replace every 0.
            ' An empty hinv19 gives 10 columns and a stored "0" in hinv20 gives a height of 50.
            MaxMesas = Val(myData.Rows(0)("hmesas").ToString)
            MaxBarras = Val(myData.Rows(0)("hbarras").ToString)
            CantColMesas = Val(myData.Rows(0)("hinv19").ToString)
            AltoLinMesa = Val(myData.Rows(0)("hinv20").ToString)
            If CantColMesas = 0 Then CantColMesas = 10
            If AltoLinMesa = 0 Then AltoLinMesa = 50

            'Vista
            CantColumnasA = Val(myData.Rows(0)("hse6").ToString)
            CantLineasA = Val(myData.Rows(0)("hse7").ToString)
            AltoColumnasA = Val(myData.Rows(0)("hse8").ToString)
            If CantColumnasA = 0 Then CantColumnasA = 6
            If CantLineasA = 0 Then CantLineasA = 10
            If AltoColumnasA = 0 Then AltoColumnasA = 100
            CantColumnasB = Val(myData.Rows(0)("hse9").ToString)
            CantLineasB = Val(myData.Rows(0)("hse10").ToString)
            AltoColumnasB = Val(myData.Rows(0)("hinv17").ToString)
            AnchoEspacioB = Val(myData.Rows(0)("hinv18").ToString)
            If CantColumnasB = 0 Then CantColumnasB = 7
            If CantLineasB = 0 Then CantLineasB = 1
            If AltoColumnasB = 0 Then AltoColumnasB = 40
            If AnchoEspacioB = 0 Then AnchoEspacioB = 48

            ' A missing country only shows a warning; the load still returns True.
            If IntCountry.ToString().ToString = "" Then MsgBox("¡No hay ningún Pais Establecido, Debe ingresar en Configuración y en la pestaña (Formatos e Impuestos) Establezca el Nombre de Pais!", vbCritical + vbSystemModal, "Pais sin establecer")

            SerialMaquinaN.Length = 0 : lAZz = 0

            ' The connection is closed before Countries_Format runs, and the Finally closes it
            ' again on this path.
            CN_Close(CoN)
            Countries_Format()

            Return True

        Finally
            CN_Close(CoN)
        End Try

    End Function

    ''' <summary>
    ''' The order matters. The database version is checked before the setup is loaded, and the setup
    ''' is loaded before anything reads MaxMesas, SucurRed or RifEmpresa. If either check fails, the
    ''' application ends with End.
    ''' </summary>
    Sub ReinicioEmpresa()
        main.UpdateHere()
        If VerificarVerDB() = True Then
            If CargarSetupValues() Then
                CONF_LOCAL_open()
            Else
                End
            End If
        Else
            End
        End If
        ' MyFondoImagen is called only when no tables are configured, i.e. hmesas was empty or 0.
        If MaxMesas = 0 Then MyFondoImagen()

        DisplayLCD(" Ver. 1.0.49 - 23MR20", SoftName)

        If Not My.Computer.FileSystem.DirectoryExists(RGlobaL) Then
            MsgBox("¡La Ruta principal del programa es incorrecta o No Existe!" + vbNewLine + RGlobaL, vbCritical + vbSystemModal, "Ruta del programa Incorrecta")
            Detener(False)
        End If

        ' When the MySQL path ends in "\MySQL\", a subfolder is appended. It is VersionMySql_old
        ' when the 5.0 mysqldump.exe exists there, and VersionMySql_new otherwise.
        If Microsoft.VisualBasic.Right(RserverDBmysql, 7) = "\MySQL\" Then
            If My.Computer.FileSystem.FileExists(RserverDBmysql + "MySql Server 5.0\bin\mysqldump.exe") Then RserverDBmysql += VersionMySql_old Else RserverDBmysql += VersionMySql_new
        End If

        ' A printer setting whose first 16 characters are "Impresora Fiscal" marks a fiscal
        ' printer. Its ports are closed before it is initialised, and Pfiscal records the choice
        ' for the rest of the program.
        If Microsoft.VisualBasic.Left(ImpFact.ToString(), 16) = "Impresora Fiscal" Then
            Dim mifisc As New fiscales
            mifisc.Set_CerrarPuertos(ImpFact.ToString())
            mifisc.Set_IniciaPF(ImpFact.ToString())
            Pfiscal = True
        Else : Pfiscal = False
        End If

        If WhereIam Then MsgBox("¡Conectado Satisfactoriamente con Servidor Remoto!", MsgBoxStyle.Information, "Servidor: " + Ser_localHost)
        If SucurRed Then
            main.SucursalesToolStripMenuItem.Visible = True
        Else
            main.SucursalesToolStripMenuItem.Visible = False
        End If
        main.mnuivarec.Text = "Retenciones de " & IVApais.ToString() & " recibidas por ventas"

        ' The retention menus appear only for country code 862. mnuretenercompras also needs
        ' IsAgenteIva and the retention folder under Program Files.
        If MyCodeCountry = 862 Then
            main.RetenMnuItem.Visible = True
            If IsAgenteIva And My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\Sistemas DordaBex\DordaBex-Retenciones\") Then main.mnuretenercompras.Visible = True Else main.mnuretenercompras.Visible = False
        End If

        Acobro()

        ' The daily and online user are cleared on every restart, and the Windows user name is
        ' captured only when Mtask exceeds 2.
        UsuarioDiario = Nothing : UserOnline = Nothing
        If Mtask > 2 Then UsuarioWin = Environment.UserName.ToString Else UsuarioWin = ""
        toton = False

        ' Activation is checked against the RifEmpresa loaded by CargarSetupValues. When it fails
        ' and both the name and the registration are "DEMO", MakeCositas runs.
        If ValidarDatosACTs(RifEmpresa.ToString()) Then
            main.mnuactivarSofware.Text = "Acerca de.."
            ltrue = True
        Else
            main.mnuactivarSofware.Text = "Activar Programa"
            ltrue = False
            If NombreEmpresa.ToString = "DEMO" And RifEmpresa.ToString = "DEMO" Then MakeCositas()
        End If
        If LockAllMenus Then HideMenus(False)

        main.ToolStripButton2.Text = MesoneroName.ToString
        main.mnucomisiones.Text = MesoneroName.ToString

        ' Elvaloncito runs only when this marker file exists in the company's Data folder.
        If My.Computer.FileSystem.FileExists(RGlobaL + Empfolder + "Data\" & "isoafS033.tmp") Then Elvaloncito()

    End Sub

    ''' <summary>
    ''' The first character of the Find_IT result picks the case. "1" adopts the looked-up name and
    ''' returns True. "2" warns but still adopts the name, then returns False. Anything else sets a
    ''' demo or placeholder identity and returns False.
    ''' </summary>
    Friend Function FindRifHeres(ByVal cbs1 As String) As Boolean

        ' Hyphens and surrounding spaces are removed before the lookup, so " J-1234-5 " is
        ' searched and stored as "J12345".
        cbs1 = Replace(cbs1, "-", "")
        cbs1 = Trim(cbs1)

        Dim new1 As New InternosInst.Vlocinf
        Dim dale As String = new1.Find_IT(cbs1, MyCodeCountry, "3", Val("1"), Val("0"))

        If Microsoft.VisualBasic.Left(dale, 1) = 1 Then

            ' The fixed size is replaced by the Split result, so the array holds as many fields as
            ' "Æ" separates after the leading status character. Only field 0, the company name, is
            ' used.
            Dim cfondo(3) As String

            cfondo = Split(Mid(dale, 2), "Æ")

            RifEmpresa.Length = 0 : RifEmpresa.Append(cbs1)
            NombreEmpresa.Length = 0 : NombreEmpresa.Append(cfondo(0))

            Return True

        ElseIf Microsoft.VisualBasic.Left(dale, 1) = 2 Then
            MsgBox("¡Esta Licencia No esta registrada a la empresa Actual!" & vbNewLine & "Empresa: " & NombreEmpresa.ToString() & vbNewLine & "Registro Fiscal: " & cbs1, MsgBoxStyle.Exclamation, "Empresa Incorrecta")

            Dim cfondo(3) As String

            cfondo = Split(Mid(dale, 2), "Æ")
            RifEmpresa.Length = 0 : RifEmpresa.Append(cbs1)
            NombreEmpresa.Length = 0 : NombreEmpresa.Append(cfondo(0))


            Return False

        Else

            ' "DEMO" is accepted only when ldemo is set; otherwise the placeholder registration
            ' and name are stored. Both paths reset the activation menu text and return False.
            If cbs1 = "DEMO" And ldemo Then
                MsgBox("¡Esta Licencia funcionará en Modo DEMOSTRATIVO por 30 Días!", MsgBoxStyle.Exclamation, "Licencia en Modo DEMOSTRATIVO")
                RifEmpresa.Length = 0 : RifEmpresa.Append("DEMO")
                NombreEmpresa.Length = 0 : NombreEmpresa.Append("DEMO")
            Else
                MsgBox("¡Esta Licencia No esta registrada a la empresa Actual!" & vbNewLine & "Empresa: " & NombreEmpresa.ToString() & vbNewLine & "Registro Fiscal: " & cbs1, MsgBoxStyle.Exclamation, "Empresa Incorrecta")
                RifEmpresa.Length = 0 : RifEmpresa.Append("RIF EMPRESA")
                NombreEmpresa.Length = 0 : NombreEmpresa.Append("Demo Sistemas DordaBex - Restaurant ")
            End If

            main.mnuactivarSofware.Text = "Activar Programa"
            Return False

        End If

    End Function

    ''' <summary>
    ''' Returns "X" when the scale is disabled, when the port name doesn't start with "COM", or on
    ''' any exception. Otherwise it returns whatever PrDataReceived reads from the port.
    ''' </summary>
    Friend Function BalanzaNumber() As String

        If Not hBalBool Then Return "X"

        If Not Left(BalPuerto.ToString(), 3) = "COM" Then Return "X"

        answer_bal.Length = 0
        ' This is a process-wide static setting covering every control, not just the port, and it
        ' stays False after the function returns.
        Control.CheckForIllegalCrossThreadCalls = False

        Try

            If main.PrTBalanza.IsOpen Then main.PrTBalanza.Close()

            With main.PrTBalanza

                ' The defaults are 9600 baud, 7 data bits, no parity and one stop bit; some models
                ' override them. "CAPEL V3" ends at 2400 baud with 8 bits, "XACTA KSP-30" at 4800
                ' with 8, "CAS AD-25" at 9600 with 8, and every other model keeps 9600 with 7.
                .PortName = BalPuerto.ToString
                .BaudRate = 9600
                .Parity = IO.Ports.Parity.None
                .DataBits = 7
                .StopBits = IO.Ports.StopBits.One
                If BalModelo.ToString() = "CAS AD-25" Then
                    .DataBits = 8
                ElseIf BalModelo.ToString() = "XACTA KSP-30" Then
                    .DataBits = 8
                    .BaudRate = 4800
                ElseIf BalModelo.ToString() = "CAPEL V3" Then
                    .DataBits = 8
                    .BaudRate = 2400
                Else
                    .DataBits = 7
                End If

            End With

            If main.PrTBalanza.IsOpen Then main.PrTBalanza.Close()
            main.PrTBalanza.Open()
            ' The 200 ms pause lets the port settle before the request. The 300 ms pause after the
            ' request gives the scale time to answer before PrDataReceived reads.
            Threading.Thread.Sleep(200)
            ' Each model gets its own request: "W", "9", ENQ followed by DC1, "W" followed by a
            ' carriage return, or "a" after a further 65 ms. A model with no branch sends nothing
            ' but is still read.
            If BalModelo.ToString() = "CAS PD I" Then
                main.PrTBalanza.Write("9")
            ElseIf BalModelo.ToString() = "CAS PD II" Then
                main.PrTBalanza.Write("W")
            ElseIf BalModelo.ToString() = "CAS AD-25" Then
                main.PrTBalanza.Write(Chr(5))
                main.PrTBalanza.Write(Chr(17))
            ElseIf BalModelo.ToString() = "PS1XD ACLAS" Then
                main.PrTBalanza.Write("W")
            ElseIf BalModelo.ToString() = "XACTA XAC-30" Then
                main.PrTBalanza.Write("W")
                main.PrTBalanza.Write(Chr(13))
            ElseIf BalModelo.ToString() = "CAPEL V3" Then
                Threading.Thread.Sleep(65)
                main.PrTBalanza.Write(Chr(97))
            ElseIf BalModelo.ToString() = "XACTA KSP-30" Then
                main.PrTBalanza.Write("W")
                main.PrTBalanza.Write(Chr(13))
            ElseIf BalModelo.ToString() = "XACTA KSP-30" Then
                main.PrTBalanza.Write("W")
                main.PrTBalanza.Write(Chr(13))
            End If
            Threading.Thread.Sleep(300)
            Return PrDataReceived()

        Catch ex As Exception
            ' The port is closed on failure so the next call can reopen it cleanly.
            If main.PrTBalanza.IsOpen Then main.PrTBalanza.Close()
            Return "X"
        End Try

    End Function

End Module
