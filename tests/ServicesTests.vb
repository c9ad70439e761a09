''' <summary>
''' The program's calls to the servers it uses, against the stand-ins of stubs/servers (started by
''' .ci/env; a test starts them itself when they are not running): the electronic-invoicing
''' service, the licence server and the card-terminal agent.
''' </summary>
Public Class ServicesTests

    Private ReadOnly Carpeta As String = Path.Combine(Path.GetTempPath(), "jf_servicios") & "/"

    Public Sub New()
        If Not (Escucha(8088) AndAlso Escucha(8085) AndAlso Escucha(8080)) Then
            Dim raiz As String = AppDomain.CurrentDomain.BaseDirectory
            Do Until File.Exists(Path.Combine(raiz, "stubs/servers/start.sh"))
                raiz = Path.GetDirectoryName(raiz.TrimEnd("/"c))
            Loop
            Dim inicio As New Diagnostics.ProcessStartInfo("bash", Path.Combine(raiz, "stubs/servers/start.sh")) With {.UseShellExecute = False}
            Diagnostics.Process.Start(inicio).WaitForExit()
        End If
        Directory.CreateDirectory(Carpeta)
        RLocaL = Carpeta
        RGlobaL = Carpeta
        Empfolder = "mBase\"
    End Sub

    ''' <summary>Setup › Facturación › Fact_digi_config, "Obtener Folios Restantes".</summary>
    <Fact>
    Public Sub ObtenerFoliosRestantes_LosDaElServicio()
        Dim conf As New Fact_digi_config
        ' A company token that the service has not seen: its whole plan (100, start.sh) remains.
        conf.txtokemempresa.Text = "EMP" & Guid.NewGuid().ToString("N")
        conf.txtokemauthoriza.Text = "AUT-1"
        conf.lblambient.Text = "0"
        conf.lblrangu.Text = "0"
        conf.pref1.Text = "FV" : conf.ri1.Text = "1" : conf.rf1.Text = "100"
        Assert.True(conf.Guarda_ConfDfacture())

        Dim avisos As List(Of String) = Cerrando(Sub() conf.ObtenerFoliosRestantesToolStripMenuItem.PerformClick())

        Assert.Empty(avisos)
        Assert.Equal("100", conf.tlr1.Text)
        conf.Dispose()
    End Sub

    ''' <summary>
    ''' Ayuda › Activar Programa, online activation. The licence server refuses it and the
    ''' station stays unlicensed.
    ''' </summary>
    <Fact>
    Public Sub ActivarPrograma_ElServidorLaRechaza()
        ' No earlier run has blocked online activation on this station.
        File.Delete(FileIO.SpecialDirectories.Temp & DordabexNprotolsNet.Ierrorfile)
        Dim r As New roperos
        Dim avisos As List(Of String) = Cerrando(
            Sub()
                r.Show()
                r.txtenter.Text = "RESTAURANTE LA PRUEBA"
                r.txtrif.Text = "J-12.345.678-9"
                r.txtcd.Text = "ABCDE12345"
                r.txtcertificate.Text = "CERT123456"
                r.btninter.PerformClick()
                r.txtcountry.Text = "REPÚBLICA BOLIVARIANA DE VENEZUELA"
                r.txtstate.Text = "MIRANDA"
                r.txtcity.Text = "CARACAS"
                r.txtdir.Text = "AV. PRINCIPAL 1"
                r.txttel.Text = "0212-5551234"
                r.txtcorreo.Text = "caja@prueba.test"
                r.btncontinuar.PerformClick()
            End Sub)

        Assert.Equal({"Validar Datos", "Error al Activar"}, avisos.ToArray())
        Assert.Equal("Persisten los mismos Errores", r.lblintent.Text)
        Assert.False(ValidarDatosACTs("J123456789"))
        Assert.StartsWith("Nop0001|", New DordabexNprotolsNet().GetPadON())
        r.Close()
    End Sub

    ''' <summary>
    ''' Setup's check of the card-terminal service (MchSePotocols.ChecK_Status_RunN) for both
    ''' providers; with nothing listening on the port the service counts as down.
    ''' </summary>
    <Fact>
    Public Sub EstadoDelServicioVpos()
        Dim mch As New MchSePotocols
        Assert.True(mch.ChecK_Status_RunN(1))
        Assert.True(mch.ChecK_Status_RunN(2))

        Dim sinAgente As New Vpos_msEnlace With {.NumpuertoVpos = "8099"}
        Assert.False(sinAgente.ChecK_Status_Run())
    End Sub

    Private Shared Function Escucha(ByVal puerto As Integer) As Boolean
        Try
            Using c As New Net.Sockets.TcpClient("127.0.0.1", puerto)
                Return True
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
