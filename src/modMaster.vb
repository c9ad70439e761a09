#Region "Imports"
Imports System.Text
#End Region
Partial Module modMaster
#Region "Versiones Nuevas"
    Friend Is64bits As Integer = 0
    Friend soport1 As Boolean = False
    Friend Ser_localHost As String = "localhost"
    Friend Password_Global As String = "<GLOBAL_PASSWORD>"         'Password unica de las DordaBex-Rest
    Friend Password_root As String = "<DB_ROOT_PASSWORD>"        'Password  de Servidor DordaBex-Rest
    Friend User_root As String = "<DB_USER>"
    ''' <summary>
    ''' Unlike TnFold, this value carries a trailing backslash so a file name can be appended
    ''' directly.
    ''' </summary>
    Friend Empfolder As String = "mBase\" 'Carpeta donde estan la BD de las empresas
    Friend DBGlobal As String = "d3restaurant_"
    Friend DBimagen As String = "d3restaurant_"
    ''' <summary>
    ''' Built from the Program Files folder and matches the 5.6 layout in VersionMySql_new.
    ''' </summary>
    Friend RserverDBmysql As String = My.Computer.FileSystem.SpecialDirectories.ProgramFiles + "\MySQL\MySql Server 5.6\bin\"
    ''' <summary>
    ''' These shared builders are filled elsewhere and read across the application; clear them
    ''' before refilling.
    ''' </summary>
    Friend Suc_localHost As New StringBuilder
    Friend Suc_Global As New StringBuilder
    Friend Suc_RGlobaL As New StringBuilder

#End Region
#Region "Facturacion Electronica"
    ''' <summary>
    ''' Both fiscal-printer objects are created when the module is first used.
    ''' </summary>
    Friend Impr_thfka As New TfhkaNet.IF.VE.Tfhka
    ''' <summary>
    ''' This instance is bound to port COM10 at construction.
    ''' </summary>
    Friend tfhkt As New TFHKADIR.Tfhka("COM10")
#End Region
#Region "Rutas y configuraciones basicas del sistema"
    Friend Const SoftName As String = "Sistemas DordaBex - Restaurant "
    Friend Const MyOwnCode As String = "3"
    Friend Const Publicity As String = " Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.softwarehouse.example"
    Friend Const MyDBersion As String = "56"
    Friend Const nUnlookey As String = "<UNLOCK_KEY>"
    'Friend Const lonuevo As String = "http://www.softwarehouse.example/ve/productos/restaurant_/last_modified10.html"

    Friend Const Tidentifica As String = "Empresa" 'Archivo de configuracion de la BD
    Friend Const TnFold As String = "mBase"
    Friend Const TnDaBas As String = "d3restaurant_"
    Friend Const TnExplico As String = "\Sistemas DordaBex\JalvaFenaurant\"

    ''' <summary>
    ''' Relative to RLocaL; Enewini overwrites this file.
    ''' </summary>
    Friend Const Tnfileinfo As String = "Center\eLoad.ini"

    Friend Const dataBback As String = "R1.sql"
    Friend Const VersionMySql_new As String = "MySql Server 5.6\bin\"
    Friend Const VersionMySql_old As String = "MySql Server 5.0\bin\"

    Friend RGlobaL As String
    Friend RoutInCloud As String
    Friend RLocaL As String
    Friend RBackup As String
    Friend WhereIam As Boolean
    Friend eRemote As Boolean
    Friend Mtask As Short
    Friend UserOnline As String
    Friend UsuarioDiario As String
    Friend YoSoy As String
    Friend UsuarioWin As String
    Friend soy_sucursal As Boolean
    Friend Code As Short
    Friend ltrue As Boolean
    Friend ldemo As Boolean

    Friend Const Nmayor As String = "1"
    Friend Const Nminor As String = "0"
    Friend Const Nmrev As String = "49"
    Friend Const Nmdate As String = "23MR20"
    ''' <summary>
    ''' For example, the parts above give "1.0.49 - " followed by Nmdate.
    ''' </summary>
    Friend Const localVert As String = Nmayor + "." + Nminor + "." + Nmrev + " - " + Nmdate

    '***********Parametros para la impresion de las mesas*************************
    Friend CantColMesas As Integer

    Friend AltoLinMesa As Integer
    '***********Fin de alto Impresion Mesas *************************

    '***********Parametros para la Impresion de las Facturas Fiscales *************************

    Friend CantLineasA As Integer 'Cantidad de Lineas en Modo default
    Friend CantColumnasA As Integer 'Cantidad de Columnas de los Datos del ClienteSTR
    Friend AltoColumnasA As Integer 'Alto de las letras del impresor
    '---------------------------------------------
    Friend CantLineasB As Integer 'Cantidad de Lineas en Modo factura
    Friend CantColumnasB As Integer 'Cantidad de Columnas de los Datos de los Pedidos
    Friend AltoColumnasB As Integer 'Alto de las letras del impresor dentro de la misma factura
    Friend AnchoEspacioB As Integer 'Ancho de la hoja de impresion en Modo factura
    '***********FIn de impresion de Facturas Fiscales *************************

    Friend HRespA As Boolean 'Si hay respado automatico diario o no
    Friend LovenDen As Boolean 'Si va a la misma direccion la cual esta conectado
    Friend ObligaMes As Boolean 'Si se obliga a seleccionar mesas 'S/N

    Friend MyCodeCountry As Short 'Codigo del pais donde esta funcionando el sistema (VE=1)
    Friend MyContribuyentE As Short 'Codigo del tipo de ContribuyentE (Especial=1)
    Friend IsContribuyente As Boolean
    Friend IsAgenteIva As Boolean
    Friend Iva1 As Double ' Porcentaje de IVA General    'iva   general
    Friend Iva2 As Double ' Porcentaje de Otro IVA       'iva   reducido
    Friend Iva3 As Double ' Porcentaje de Otro IVA       'iva   adicional
    Friend Iva4 As Double ' Porcentaje de Cero IVA       'impuesto exonerado
    Friend Iva5 As Double
    Friend Iva6 As Double 'iva   Super Reducido
    Friend d10 As Double ' Porcentaje de IVA Contribuyente Especial
    Friend Max_des As Double  ' Descuento maximo permitido por la empresa
    Friend vmone1 As Double ' Valor de la conversion entre moneda del pais y moneda 1
    Friend vmone2 As Double ' Valor de la conversion entre moneda del pais y moneda 2
    Friend MeRetienenIVA As Double 'Valor de agente de retencion permitido en el pos
    Friend DevAceptada As Boolean 'Indica si se pueden hacer devoluciones despues de facturar
    Friend MdescU As Boolean 'Si se multiplica el descuento por la Unidad
    Friend yesIva As Boolean 'Si el IVA ya esta incluido en el precio
    Friend SinEx As Boolean 'Si esta exonerado del cobro del iva
    Friend yesMes As Boolean 'Si se toman las mesas
    Friend yesBar As Boolean 'Si se toman las barras
    Friend yesDeliv As Boolean
    Friend PredBs2 As Boolean 'Si el sistema esta preguntando cosas en chequeoMoak
    Friend ClaveParaPrefactura As Boolean 'Si en el sistema pide clave en prefactura (solo si lo pide)

    Friend EnvMail As Boolean 'Si el sistema esta respaldando y estableciendo las conexiones por correo
    Friend EnvMail1 As Boolean 'Si el sistema esta respaldando y estableciendo las conexiones por correo
    Friend EnvMail2 As Boolean 'Si el sistema esta respaldando y estableciendo las conexiones por correo
    Friend MkBack As Boolean 'Si el sistema hizo los respaldos
    Friend MkBack1 As Boolean 'Si el sistema hizo los respaldos
    Friend MkBack2 As Boolean 'Si el sistema hizo los respaldos
    Friend MkBack3 As Boolean 'Si el sistema hizo los respaldos

    '******** Business Logic ************
    Friend BlimiteC As Boolean 'Si verifica el limite de credito para hacer las facturas
    Friend prohibirfact As Boolean
    Friend SucurRed As Boolean
    Friend exigecontrolN As Boolean 'Si se le exije control de numeracion a la facturacion
    Friend NoPedirCard As Boolean
    Friend impfindia As Boolean
    Friend CoManDAR As Boolean  'Indica al momento de anular los pedidos si devuelve al inventario los pedidos
    Friend Pantalla1 As Boolean  'Indica la pantalla donde se muestran los productos a facturar
    Friend DesactivarCTRS As Boolean
    Friend claveendday As Boolean
    Friend IupdateYes As Boolean
    Friend claveBeginDay As Boolean
    Friend LockAllMenus As Boolean
    Friend PertToMOvePlaces As Boolean 'Indica si se obliga a seleccionar mesas que esten configuradas como misma ubicacion
    Friend cmdalfact As Boolean
    Friend SiGroupMathProdutcs As Boolean
    Friend YesCupon As Boolean
    Friend UsandoDfacture As Boolean
    '"""""""""""""" Fin de Logica de Negocios """""""""""""
    Friend PvpEnOtraMOneda As Boolean 'Si se muestran los precios de los productos en la segunda moneda

    Friend decRen As Short 'Cantidad de decimales para mostrar los resultados de cantidades  
    Friend decTot As Short  'Cantidad de decimales para mostrar los resultados de cantidades  


    '************ numero de control de documentos ***********

    Friend NFacturaGeneral As String
    Friend NCreditoGeneral As String
    Friend NordenEntrega As String ' Nota de Entrega
    Friend NDebitogeneral As String
    Friend NControlft As String

    Friend Pfiscal As Boolean 'Si hay impresor fiscal conectado
    Friend PFNerror As Boolean 'Si hay error en el impresor fiscal
    Friend lAZz As String 'Si es VZ/AL
    Friend fis1 As Boolean
    '******************* Sentencias para el Maletin del Menu *************************
    Friend fis2 As Boolean
    Friend fis3 As Boolean 'La contraste 
    Friend fis4 As Boolean 'La contraste
    Friend fis5 As Boolean 'La contraste
    '******************* Sentencias para el Maletin del Menu *************************

    '*******************************INCLUSION de MODULOS DE SEGURIDAD***********************
    Friend SIcodigobarra As Boolean ' Imprime codigo de Barra Activado automatico
    Friend SItipCodBar As Integer
    Friend HgavBool As Boolean
    Friend hDisvBool As Boolean
    Friend hBalBool As Boolean
    Friend hCodiBool As Boolean
    Friend codiDesde As Short
    Friend CodiHasta As Short
    Friend PesoDesde As Short
    Friend PesoHasta As Short

    Friend CambiaTasaIva As Short  'Si puede cambiar la tasa de iva en la venta 

    'Impresion Remota ----
    Friend lremotaBool As Boolean        'Impresion Remota Activada
    Friend lmodRemota As Short
    'Impresion Remota -----

    Friend ncopias1 As Integer         'Numero de Copias del Pedido Seleccionable
    Friend eDec As Boolean              'Numero de Decimales

    '*******************************FIN de INCLUSION de MODULOS DE SEGURIDAD***********************


    '######### Visor on line
    Friend visorisopen As Integer
    Friend ModVpos As Integer
    Friend YesVpos As Integer
    '######### Visor on line
    Friend MyColorDordaBex As Color
    '######### 
    Friend MaxMesas As Integer = 20 ' La cantidad de Mesas 
    Friend MaxBarras As Integer = 20
    Friend MaxDelivery As Integer = 10
    Friend NombreEmpresa As New StringBuilder 'Para guardar la de la tabla de Configuracion
    Friend RifEmpresa As New StringBuilder 'Para guardar la de la tabla de Configuracion
    Friend DirEmpresa As New StringBuilder 'Para guardar la de la tabla de Configuracion
    Friend TelEmpresa As New StringBuilder 'Para guardar la de la tabla de Configuracion
    Friend mensajeOtro As New StringBuilder 'Para guardar la de la tabla de Configuracion
    Friend mensajeFac As New StringBuilder 'Para guardar la de la tabla de Configuracion
    Friend mensajePre As New StringBuilder 'Para guardar la de la tabla de Configuracion
    Friend MensajeOrden As New StringBuilder 'Para guardar la de la tabla de Configuracion
    Friend fantasia As New StringBuilder 'Para guardar la de la tabla de Configuracion
    Friend MensajeFiscal1 As New StringBuilder
    Friend MensajeFiscaltodo As New StringBuilder
    Friend FisMsgDynamic As New StringBuilder

    Friend Mone As New StringBuilder 'Para guardar la de la tabla de Configuracion
    Friend Mone1 As New StringBuilder 'Para guardar la de la tabla de Configuracion
    Friend Mone2 As New StringBuilder 'Para guardar la de la tabla de Configuracion
    Friend IDpais As New StringBuilder
    Friend IVApais As New StringBuilder
    Friend IntCountry As New StringBuilder
    Friend MoneSimb As New StringBuilder
    Friend OtrImpuesto As New StringBuilder
    Friend DocSTR As New StringBuilder 'Para guardar el codigo de la factura a Imprimir
    Friend ClienteSTR As New StringBuilder  'Para guardar la información corporal del Cliente y el Mensaje Fiscal de la Factura
    Friend PalabraBase As New StringBuilder 'Palabra Base Cifrada del Cliente
    Friend MesoneroName As New StringBuilder 'Nombre del mesonero tomado de la tabla de mesoneros
    Friend SerialMaquinaN As New StringBuilder 'Numero de Serial de la Maquina
    Friend Pfdate As New StringBuilder
    Friend pftime As New StringBuilder
    Friend Hoyes As New StringBuilder 'Dia de la Semana
    Friend AhoraEs As New StringBuilder 'Hora exacta
    Friend PFpuerto As New StringBuilder 'Puerto 
    Friend GavPuerto As New StringBuilder 'Puerto 
    Friend DisPuerto As New StringBuilder 'Puerto 
    Friend BalPuerto As New StringBuilder 'Puerto 
    Friend BalModelo As New StringBuilder
    Friend answer_bal As New StringBuilder
    Friend ImpFact As New StringBuilder 'Nombre de la impreson de la factura
    Friend ImpPres As New StringBuilder 'Nombre de la impreson de las presentaciones de los pedidos
    Friend ImpNpre As New StringBuilder 'Nombre de la impreson normal de los pedidos
    Friend ImpReci As New StringBuilder 'Nombre de la impreson normal de los pedidos
    Friend limpreremota As New StringBuilder
    Friend LosMediosCobros As New StringBuilder
    Friend LosMediosPagos As New StringBuilder

    ''' <summary>
    ''' The 30 passed to StringBuilder is an initial capacity, and the builder grows past it when
    ''' longer text is appended.
    ''' </summary>
    Friend tipoFact As New StringBuilder(30) 'Rango de caracteres maximo
    Friend tipoImpE As New StringBuilder(30) 'Rango de caracteres maximo
    Friend tipoImpD As New StringBuilder(30) 'Rango de caracteres maximo
    Friend tipoImpC As New StringBuilder(30) 'Rango de caracteres maximo
    Friend tipoImpB As New StringBuilder(30) 'Rango de caracteres maximo
    Friend tipoImpA As New StringBuilder(30) 'Rango de caracteres maximo

    Friend TipModelCMD As New StringBuilder
    Friend tipoRemo As New StringBuilder(30) 'Rango de caracteres maximo


    Friend IMPPrefactura As New StringBuilder 'Nombre de la impreson de la factura
    Friend VipArea As New StringBuilder
    Friend toton As Boolean = False
#End Region
#Region "Objetos CopiasParaGlobal"
    Private AquiCopiasParam As New StringBuilder
#End Region
#Region "Envio de Facturas a la Impresora Fiscal"
    Friend DFactureAnswerSTR As New StringBuilder
#End Region

#Region "Creacion del archivo de configuracion automatica.ini"
    ''' <summary>
    ''' Rebuilds RLocaL + Tnfileinfo from the legacy Center\D3RestC.ini and Center\D3RestC1.ini
    ''' through D3RestC10.ini. It returns False when RLocaL is empty, when no legacy file exists, or
    ''' when writing fails. It returns True once the file is written, even if no legacy file could
    ''' be parsed and only the header was written.
    ''' </summary>
    Public Function Enewini() As Boolean
        Dim filed3 As Short
        Dim filend As Short
        Dim i, j As Short
        Dim LineLocal1 As String
        Dim lineA() As String
        Dim lineB() As String
        ' RLocaL is joined directly to "Center\...", so it must end with a path separator.
        If RLocaL = "" Then
            Return False
        End If
        If My.Computer.FileSystem.FileExists(RLocaL + "Center\D3RestC.ini") Then
            filed3 = 1
        End If
        For i = 1 To 10
            If My.Computer.FileSystem.FileExists(RLocaL + "Center\D3RestC" + CStr(i) + ".ini") Then
                filend = filend + 1
            End If
        Next
        ' With no legacy files present, the existing output file is left untouched.
        If filed3 = 0 And filend = 0 Then
            Return False
            'En esta parte se pasa la informacion del archivo a una matriz
        End If
        ' Holds one entry per parsed file: at most 1 default plus 10 company files, so 11 of the
        ' 21 slots.
        Dim iar(20) As String
        Dim corE As New Correo
        If filed3 = 1 Then
            ReDim lineA(12)
            Try
                Dim strD3 As String = ""
                ' File number 1 is reused for every read and for the final write, so each file
                ' must be closed before the next FileOpen.
                FileOpen(1, RLocaL + "Center\D3RestC.ini", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                ' Lines are joined with no separator, so an encrypted value split across lines is
                ' rebuilt as one string.
                Do Until EOF(1)
                    LineLocal1 = LineInput(1)
                    strD3 = strD3 + LineLocal1
                Loop
                ' Content not starting with "#" is taken as encrypted. If it still lacks "#" after
                ' decryption, the file is skipped and j does not advance.
                If Not Left(strD3, 1) = "#" Then
                    strD3 = corE.DesEncriptarCadena(strD3)
                End If
                If Left(strD3, 1) = "#" Then
                    ' The leading "#" is dropped before splitting. Fields up to index 9 are read,
                    ' so a file with fewer than ten fields throws inside the Try and is skipped.
                    lineA = Split(strD3.Substring(1), "|", , CompareMethod.Binary)
                    ' In VB an empty string equals Nothing, so an empty field 2 is also left as
                    ' is.
                    If Not lineA(2) = Nothing Then
                        ' Only a field exactly equal to this marker has its "x" characters
                        ' removed; any other value passes through unchanged.
                        If lineA(2) = "xx1xxx2xxx3x2x" Then
                            lineA(2) = Trim(Replace(lineA(2), "x", "", 1, -1, CompareMethod.Binary))
                        End If
                    End If
                    Dim pc2 As String
                    Dim Tlink As Short
                    ' The order matters: a nonzero field 9 gives type 2 even when the server is
                    ' localhost. Otherwise localhost in any case gives 0, and any other server
                    ' gives 1.
                    If Not Val(lineA(9)) = 0 Then
                        Tlink = 2
                    ElseIf lineA(0).ToUpper = "localhost".ToUpper Then
                        Tlink = 0
                    Else
                        Tlink = 1
                    End If
                    pc2 = ""
                    ' A trailing digit on the server name becomes PATH4 and PATH5. For example, a
                    ' server ending in "2" gives "2", and no trailing digit gives "".
                    If IsNumeric(Right(lineA(0), 1)) Then
                        pc2 = Right(lineA(0), 1)
                    End If
                    ' Maps to NAME|TYPE|SERVER|DBASE|PASSDB|PATH1|PATH2|PATH3|PREF|PATH4|PATH5.
                    ' PREF is 1 only for this default entry. The trailing "|" yields a twelfth,
                    ' empty field.
                    iar(j) = "Default|" + CStr(Tlink) + "|" + lineA(0) + "|" + lineA(3) + "|" + lineA(2) + "|" + lineA(4) + "|" + lineA(5) + "|" + lineA(6) + "|1|" + pc2 + "|" + pc2 + "|"
                    FileClose(1)
                    j = j + 1
                End If
            Catch
                FileClose(1)
            Finally
                FileClose(1)
            End Try
        End If
        If filend > 0 Then
            'En esta parte se pasa la informacion del archivo a una matriz
            i = 0
            ' Uses the same order as the existence count above, so entries are written as Empresa
            ' 1 to 10, skipping missing or unreadable files.
            For i = 1 To 10
                If My.Computer.FileSystem.FileExists(RLocaL + "Center\D3RestC" + CStr(i) + ".ini") Then
                    ReDim lineB(12)
                    Try
                        Dim strD3 As String = ""
                        FileOpen(1, RLocaL + "Center\D3RestC" + CStr(i) + ".ini", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                        Do Until EOF(1)
                            LineLocal1 = LineInput(1)
                            strD3 = strD3 + LineLocal1
                        Loop
                        If Not Left(strD3, 1) = "#" Then
                            strD3 = corE.DesEncriptarCadena(strD3)
                        End If
                        If Left(strD3, 1) = "#" Then
                            lineB = Split(strD3.Substring(1), "|", , CompareMethod.Binary)
                            If Not lineB(2) = Nothing Then
                                If lineB(2) = "xx1xxx2xxx3x2x" Then
                                    lineB(2) = Trim(Replace(lineB(2), "x", "", 1, -1, CompareMethod.Binary))
                                End If
                            End If
                            ' Unlike the default file, the trailing digit is taken from the
                            ' database name (field 3), not the server name.
                            Dim pc, dbase As String
                            Dim Tlink As Short
                            If Not Val(lineB(9)) = 0 Then
                                Tlink = 2
                            ElseIf lineB(0).ToUpper = "localhost".ToUpper Then
                                Tlink = 0
                            Else
                                Tlink = 1
                            End If
                            dbase = ""
                            pc = ""
                            ' For example, "d3restaurant_2" gives DBASE "d3restaurant_" and
                            ' PATH4/PATH5 "2". A name without a trailing digit leaves DBASE empty.
                            If IsNumeric(Right(lineB(3), 1)) Then
                                dbase = Right(lineB(3), 1)
                                pc = lineB(3).Remove(CInt(Val(lineB(3).Length - 1)))
                            End If
                            ' Same layout as the default entry, but PREF is 0.
                            iar(j) = "Empresa " + CStr(i) + "|" + CStr(Tlink) + "|" + lineB(0) + "|" + pc + "|" + lineB(2) + "|" + lineB(4) + "|" + lineB(5) + "|" + lineB(6) + "|0|" + dbase + "|" + dbase + "|"
                            FileClose(1)
                            j = j + 1
                        End If
                    Catch
                        FileClose(1)
                    Finally
                        FileClose(1)
                    End Try
                End If
            Next
        End If

        Dim localFile As String = RLocaL + Tnfileinfo
        Try
            ' OpenMode.Output replaces the whole file, so earlier entries are lost even if fewer
            ' legacy files parse this time.
            FileOpen(1, localFile, OpenMode.Output)
            PrintLine(1, "//--------------------------------------------")
            PrintLine(1, "//" + SoftName)
            PrintLine(1, "//" + MyOwnCode + "." + localVert)
            PrintLine(1, "//--------------------------------------------")
            PrintLine(1)
            For w As Integer = 0 To j - 1
                Dim EmpData(13) As String
                ' Every entry built above splits into exactly 12 fields, so PATH6 is always
                ' written empty and TASK is always written empty.
                EmpData = Split(iar(w), "|")
                PrintLine(1, "[EMP]")
                PrintLine(1, "#NAME=" + EmpData(0))
                PrintLine(1, "#TYPE=" + EmpData(1))
                PrintLine(1, "#SERVER=" + EmpData(2))
                PrintLine(1, "#DBASE=" + EmpData(3))
                ' The password was decrypted from the legacy file and is written back encrypted
                ' with the same Correo instance.
                PrintLine(1, "#PASSDB=" + corE.EncriptarCadena(EmpData(4)))
                PrintLine(1, "#PATH1=" + EmpData(5))
                PrintLine(1, "#PATH2=" + EmpData(6))
                PrintLine(1, "#PATH3=" + EmpData(7))
                PrintLine(1, "#PREF=" + EmpData(8))
                PrintLine(1, "#PATH4=" + EmpData(9))
                PrintLine(1, "#PATH5=" + EmpData(10))
                PrintLine(1, "#PATH6=" + EmpData(11))
                PrintLine(1, "#TASK=" + If(EmpData.Length > 12, EmpData(12), ""))
                PrintLine(1, "[/EMP]")
                PrintLine(1, "")
            Next
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
#End Region

End Module
