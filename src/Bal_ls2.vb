''' <summary>
''' Drives a network scale through the native PBusDrv library, addressed by IP string. Each Friend
''' routine opens a connection, performs one clear, send or read step, and closes the connection
''' again, even on most failure paths. Grid rows are turned into hotkey tables or TPLU records; PLU
''' records are staged in the shared PPLUCluster array before sending. Success is judged by a small
''' tally that must end above 1, so it depends on both the transfer results and the close result.
''' </summary>
Public Class Bal_ls2

    ''' <summary>
    ''' Both file-name arguments are passed as empty strings, and any non-negative return from
    ''' PBusConnectEx counts as connected.
    ''' </summary>
    Private Function ConectarBalanza(ByVal ipadd As String) As Boolean
        '**Carga la libreria PBusDrv***
        Dim result As Integer
        Dim MLFZKFILE, MCFGFILE As String
        MLFZKFILE = ""
        MCFGFILE = ""
        result = PBusConnectEx(MLFZKFILE, MCFGFILE, ipadd)
        If result >= 0 Then
            ConectarBalanza = True
        Else
            ConectarBalanza = False
        End If
    End Function
    ''' <summary>
    ''' Uses the same rule as connecting: a negative return means failure.
    ''' </summary>
    Private Function CerrarConex(ByVal ipadd As String) As Boolean
        Dim a As Integer
        a = PBusDisConnectEx(ipadd)
        If a >= 0 Then
            CerrarConex = True
        Else
            CerrarConex = False
        End If
    End Function

    Friend Function VerificarConect(ByVal ipadd As String) As Boolean
        Dim ret As Boolean
        Dim sp As Integer
        ret = ConectarBalanza(ipadd)
        If ret = False Then Return False
        ' sp starts at 1 after a good connect and reaches 2 only if closing succeeds, so the
        ' result is True only when both steps work.
        sp = 1
        ret = CerrarConex(ipadd) 'cierre
        If ret = True Then sp += 1
        ret = sp > 1
        If ret = True Then Return True Else Return False
    End Function
    Friend Function BorrarPlus(ByVal ipadd As String) As Boolean
        Dim ret As Boolean
        Dim sp As Integer
        ret = ConectarBalanza(ipadd)
        If ret = False Then Return False
        ' A negative clear result skips the increment. For example, -1 becomes 0 after a good
        ' close, which gives False. A result of 0 becomes 1 and then 2, which gives True.
        sp = PBusClearPLUData()
        If sp < 0 Then
            ' The message is shown, but the connection is still closed below.
            MsgBox("¡No se pudo Borrar los PLU!")
        Else
            sp += 1
        End If
        ret = CerrarConex(ipadd) 'cierre
        If ret = True Then sp += 1
        ret = sp > 1
        If ret = True Then Return True Else Return False
    End Function

    Structure TPLU
        Public Name As String
        Public LFCode As Integer
        Public Code As String
        Public BarCode As Integer
        Public UnitPrice As Integer
        Public WeightUnit As Integer
        Public Deptment As Integer
        Public Tare As Double
        Public ShlefTime As Integer
        Public FixUnit As Integer
        Public FixWeight As Double
        Public Tolerance As Integer
        Public Message1 As Integer
        Public Message2 As Integer
        Public MultiLabel As Integer
        Public Rebate As Integer
        Public Account As Integer
        Public IsLock As Integer
        Public Traceid As Integer
    End Structure
#Region "DLL's hotkeys, plus listadoi"

    ''' <summary>
    ''' Filled by EnviarListadoPlu and then sent as a whole with PBusTransferPLUCluster.
    ''' </summary>
    Private PPLUCluster() As TPLU

    Public Declare Function PBusConnectEx Lib "PBusDrv.dll" (ByVal RefLFZKFileName As String, ByVal RefCFGFileName As String, ByVal IPAddr As String) As Integer
    Public Declare Function PBusDisConnectEx Lib "PBusDrv.dll" (ByVal IPAddr As String) As Integer
    Public Declare Function PBusClearPLUData Lib "PBusDrv.dll" () As Integer
    Public Declare Function PBusTransferHotkey Lib "PBusDrv.dll" (ByVal HotkeyTable() As Integer, ByVal TableIndex As Integer) As Integer
    Public Declare Function PBusUpLoadHotKey Lib "PBusDrv.dll" (ByVal HotkeyTable() As Integer, ByVal TableIndex As Integer) As Integer
    Public Declare Function PBusTransferPLUCluster Lib "PBusDrv.dll" (ByVal PPC() As TPLU) As Integer
    Public Declare Function PBusUpLoadPLU Lib "PBusDrv.dll" Alias "PBusUpLoadPLU" (ByVal index As Integer, ByVal PPC() As TPLU) As Integer
#End Region

#Region "Formato PLU"
    Public Declare Function PBusUpLoadPLU1 Lib "PBusDrv.dll" (ByVal index As Integer, ByVal PPC() As TPLU) As Integer

    'print

    Public Declare Function PBusPLUToStr Lib "PBusDrv.dll" (ByVal PLU As TPLU, ByVal LPStr As String) As Integer
    Public Declare Function PBusStrToPLU Lib "PBusDrv.dll" (ByVal LPStr As String, ByVal PLU As TPLU) As Integer

#End Region

#Region "Rutinas de hilos"


    Friend Function PredefinirHotKeys(ByVal ipadd As String, ByVal dbobject As DataGridView) As Boolean
        Dim pk1, pk2 As Boolean
        Dim isconn, ret As Boolean
        Dim sp, r As Integer
        Dim i, g, c As Integer()
        Dim hkname As String
        Dim rst As Integer
        isconn = ConectarBalanza(ipadd)
        If isconn = False Then
            CerrarConex(ipadd)
            Return False
        End If
        sp = 0
        r = 0
        ' i and g hold 84 entries (0–83) and c holds 56 (0–55), matching the row ranges below.
        ReDim i(83)
        ReDim g(83)
        ReDim c(55)

        ' Rows 0–83 go to table i, 84–167 to g, and 168–223 to c; later rows are ignored. For
        ' example, row 100 lands in g(16). The text in column 0 is converted implicitly to
        ' Integer.
        For l As Integer = 0 To dbobject.Rows.Count - 1
            hkname = dbobject(0, l).Value
            If l < 84 Then
                i(l) = hkname
            ElseIf l > 83 And l < 168 Then
                g(l - 84) = hkname : pk1 = True
            ElseIf l > 167 And l < 224 Then
                c(l - 168) = hkname : pk2 = True
            End If
        Next

        Try
            ' Table 0 is always sent. Tables 1 and 2 are sent only if the grid reached their row
            ' ranges, as recorded by the flags pk1 and pk2.
            rst = 0 : rst = PBusTransferHotkey(i, 0) : If rst >= 0 Then sp += 1
            If pk1 = True Then
                rst = PBusTransferHotkey(g, 1) : If rst >= 0 Then sp += 1
            End If
            If pk2 = True Then
                rst = PBusTransferHotkey(c, 2) : If rst >= 0 Then sp += 1
            End If

            ret = CerrarConex(ipadd) 'cierre
            If ret = True Then sp += 1
            ' One successful table plus a successful close already gives sp = 2. On an exception
            ' the Catch closes the connection and falls through to End Function, which yields
            ' False.
            If sp > 1 Then Return True Else Return False
        Catch ex As Exception
            CerrarConex(ipadd)
        End Try

    End Function

    Friend Function EnviarListadoPlu(ByVal ipadd As String, ByVal dbobject As DataGridView) As Boolean
        Dim isconn, rest As Boolean
        Dim ret, numart, i As Integer
        Dim vcoda, vdesart, vdepart, vwei, vprice As String
        isconn = ConectarBalanza(ipadd)
        If isconn = False Then
            CerrarConex(ipadd)
            Return False
        End If
        numart = dbobject.RowCount
        ReDim PPLUCluster(numart)
        Try
        For i = 0 To numart - 1
            vcoda = dbobject(0, i).Value
            vdesart = CType(dbobject(1, i).Value, String).ToUpper
            ' The price becomes whole cents by formatting to two decimals and stripping both
            ' separators. For example, 12.5 gives "12.50" and then "1250".
            vprice = Replace(Replace(Format(CDbl(dbobject(4, i).Value), "0.00"), ",", ""), ".", "")
            ' Val keeps only the leading numeric part. The result is stored as a String and parsed
            ' again for Deptment.
            vdepart = Val(dbobject(3, i).Value)
            PPLUCluster(i).Name = vdesart
            PPLUCluster(i).UnitPrice = Integer.Parse(vprice)
            PPLUCluster(i).LFCode = Integer.Parse(vcoda)
            PPLUCluster(i).Code = vcoda
            ' These four fields receive the same fixed values for every record.
            PPLUCluster(i).WeightUnit = Integer.Parse("4")
            PPLUCluster(i).Deptment = Integer.Parse(vdepart)
            PPLUCluster(i).BarCode = Integer.Parse("27")
            PPLUCluster(i).ShlefTime = Integer.Parse("30")
            PPLUCluster(i).MultiLabel = Integer.Parse("64")
        Next
        Catch ex As Exception
            ' Any conversion failure ends here before the scale is cleared, so its existing PLUs
            ' are left in place.
            CerrarConex(ipadd)
            Return False
        End Try
        ' Clearing happens only after every row has been converted.
        ret = PBusClearPLUData()    'borrar plus de la balanza

        If ret < 0 Then
            CerrarConex(ipadd)
            Return False
        End If

        Try
            ret = PBusTransferPLUCluster(PPLUCluster)
            ' A non-negative result is normalised to 1, so a successful close brings it to 2. A
            ' negative result plus a close can reach at most 0.
            If ret >= 0 Then ret = 1
            rest = CerrarConex(ipadd)
            If rest = True Then ret += 1

            If ret > 1 Then Return True Else Return False
        Catch ex As Exception
            CerrarConex(ipadd)
            Return False
        End Try
    End Function

    Friend Function RecibirLoadHotKeys(ByVal ipadd As String, ByVal dbobject As DataGridView) As Boolean
        Dim isconn, sp As Boolean
        Dim ret As Integer
        Dim a As Integer
        Dim keyset As Integer()
        isconn = ConectarBalanza(ipadd)
        If isconn = False Then
            CerrarConex(ipadd)
            Return False
        End If
        a = 0
        ' The buffer has 112 slots and reads hotkey table 0.
        ReDim keyset(111)
        Try
            ret = PBusUpLoadHotKey(keyset, a)
            If ret >= 0 Then
                ' The grid is replaced only when the upload succeeds. Each positive key becomes a
                ' row with two empty cells and also adds 1 to ret, so returning 0 with three keys
                ' gives 3.
                dbobject.Rows.Clear()
                For i As Integer = 0 To UBound(keyset)
                    If Val(keyset(i)) > 0 Then
                        dbobject.Rows.Add(keyset(i), "", "")
                        ret += 1
                    End If
                Next
            End If

            sp = CerrarConex(ipadd)
            If sp = True Then ret += 1

            ' An upload returning 0 with no positive keys, followed by a good close, ends at 1,
            ' which is False.
            If ret > 1 Then Return True Else Return False
        Catch ex As Exception
            CerrarConex(ipadd)
            Return False
        End Try

    End Function

#End Region

End Class
