' Main window of a restaurant point-of-sale program, built on a WinForms form whose controls are
' declared below. On load it fills the labels, builds the table and delivery areas, checks the
' program and database paths, and starts a fiscal printer session when one is configured. That
' session is marked by the shared flag Pfiscal, which the closing handler reads to decide whether
' to close the printer ports before ending the process.
Imports System.IO.File
Imports System.Drawing.Drawing2D
Imports System.IO.Ports
Imports MySql.Data.MySqlClient
Partial Public Class main
    Inherits System.Windows.Forms.Form

    Public WithEvents lblconfiguration As System.Windows.Forms.Label
    Friend WithEvents ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnrevisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdsalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ComEPA As AxEpsonFPHostControlX.AxEpsonFPHostControl
    Friend WithEvents EpTM As AxTM_FISCAL.AxTM200
    Public WithEvents mnuetiquetas22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoNuevoDelProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Serial ports declared WithEvents, so Handles clauses elsewhere in the class can attach to
    ''' their events.
    ''' </summary>
    Friend WithEvents PrGaveta As System.IO.Ports.SerialPort
    Friend WithEvents PrtDisplay As System.IO.Ports.SerialPort
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents DeliveryEnviosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents EquiposYMobiliarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuretislrrec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProcesosDeProducciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductosDeServiciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuscarServiciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbldelivery As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents EvMax As AxVMAXOCX.AxVMAX
    Friend WithEvents CuponesDeDescuentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BalanceAdministrativoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalculadoraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Asks before closing. Yes ends the whole program and No cancels the close, so the form never
    ''' closes without ending the process.
    ''' </summary>
    Private Sub menumain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Select Case MsgBox("¿Desea Salir del Programa?", _
                          MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                          "Cerrar Programa")
            Case MsgBoxResult.Yes  'Si presiona Si se sale, el mismo codigo que el boton salir
                ' Pfiscal is set only by the load handler, so the ports are closed only when a
                ' fiscal printer session was started there.
                If Pfiscal = True Then
                    DisplayLCD(IDpais.ToString() + " " + RifEmpresa.ToString(), NombreEmpresa.ToString())
                    Dim xX As New fiscales
                    xX.Set_CerrarPuertos(ImpFact.ToString())
                End If
                ' End stops the process at once, so nothing after this runs and later closing
                ' events are not raised.
                e.Cancel = False
                End
            Case MsgBoxResult.No
                e.Cancel = True
        End Select
    End Sub

    ''' <summary>
    ''' The order matters: the table and delivery areas are built before ARojos and ADelivery run,
    ''' and the splash is closed only after all setup has finished.
    ''' </summary>
    Private Sub menumain_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Refresh()
        lblsuc.Text = Nothing
        check_()
        ' The 12-hour pattern turns a time of 15:45 into "03:45 PM".
        lblhora.Text = Format(TimeOfDay, "hh:mm tt")
        Lblfecat.Text = Today.Date
        UpdateHere()
        ToolStripButton2.Text = MesoneroName.ToString()
        CrearMesasYBarras()
        CrearDelivery()
        ' With zero tables there is nothing to draw in the table area, so a background image is
        ' shown instead.
        If MaxMesas = 0 Then MyFondoImagen()
        DisplayLCD(" Ver. 1.0.49 - 23MR20", "Sistemas DordaBex - Restaurant ")
        ARojos("M"c, MaxMesas)
        ADelivery()
        ' When the main program folder is missing, the user is warned and Detener(False) is called
        ' before any further setup.
        If Not My.Computer.FileSystem.DirectoryExists(RGlobaL) Then
            MsgBox("¡La Ruta principal del programa es incorrecta o No Existe!" + vbNewLine + RGlobaL, _
                    MsgBoxStyle.SystemModal + MsgBoxStyle.Critical, _
                    "Ruta del programa Incorrecta")
            Call Detener(False)
        End If
        ' The path gets a bin subfolder only while it still ends in "\MySQL\". For example,
        ' "C:\Program Files\MySQL\" becomes "...\MySql Server 5.0\bin\" if mysqldump.exe is found
        ' there, otherwise the 5.6 folder. After that the suffix no longer matches, so the path is
        ' not extended twice.
        If Strings.Right(RserverDBmysql, 7) = "\MySQL\" Then
            If My.Computer.FileSystem.FileExists(RserverDBmysql + "MySql Server 5.0\bin\mysqldump.exe") Then
                RserverDBmysql += "MySql Server 5.0\bin\"
            Else
                RserverDBmysql += "MySql Server 5.6\bin\"
            End If
        End If
        tmrtime.Enabled = True
        ' In this single-line If, all three statements after Then run only when the first 16
        ' characters of ImpFact equal "Impresora Fiscal".
        If Strings.Left(ImpFact.ToString(), 16) = "Impresora Fiscal" Then Dim xX As New fiscales : xX.Set_IniciaPF(ImpFact.ToString()) : Pfiscal = True
        If SucurRed = True Then SucursalesToolStripMenuItem.Visible = True Else SucursalesToolStripMenuItem.Visible = False
        mnuivarec.Text = "Retenciones de " + IVApais.ToString() + " recibidas por ventas"
        ' The match is exact, so any other spelling or case of the country name leaves the
        ' retention menus as they are.
        If IntCountry.ToString.ToString() = "REPÚBLICA BOLIVARIANA DE VENEZUELA" Then
            RetenMnuItem.Visible = True
            ' The purchase-retention menu needs both the agent flag and the retention folder under
            ' Program Files.
            If IsAgenteIva = True And My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.ProgramFiles + "\Sistemas DordaBex\DordaBex-Retenciones\") Then 'Agente de Retencion
                mnuretenercompras.Visible = True
            Else
                mnuretenercompras.Visible = False
            End If
        End If
        Acobro()
        splash.Close()
        splash.Dispose()
        If LockAllMenus = True Then HideMenus(False)
        If IupdateYes = True Then showhelp1("LoNuevo", "")
    End Sub
    ''' <summary>
    ''' Sets the activation menu text from ltrue. MakeCositas runs only when the program is not
    ''' activated and both the company name and its tax ID are "DEMO".
    ''' </summary>
    Friend Sub check_()
        If ltrue = True Then
            mnuactivarSofware.Text = "Acerca de.."
        Else
            mnuactivarSofware.Text = "Activar Programa"
            If NombreEmpresa.ToString() = "DEMO" And RifEmpresa.ToString() = "DEMO" Then
                MakeCositas()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows at most 80 characters of the company name, stores 150 in the timer's Tag, and starts
    ''' the timer with a 100 ms interval.
    ''' </summary>
    Friend Sub INVOCALISTA()
        TMRENVOCA.Tag = 150
        lblconfiguration.Text = "Empresa Actual: " + Strings.Left(fantasia.ToString(), 80)
        TMRENVOCA.Interval = 100
        TMRENVOCA.Enabled = True
    End Sub
End Class
