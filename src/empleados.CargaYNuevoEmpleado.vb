' Employee payroll form: loading fills the currency labels and the period list, then calls the
' profile, payroll and employee-list routines in a fixed order. The new-employee button checks
' that no edit, receipt or profile setup is in progress, then unlocks and blanks the detail fields
' and fills the salary-profile list from the MySQL emprofile table. The connection, command,
' adapter and table come from outside this file and are reused by each query. CONF_perfil_closed
' saves the module profile screen to a text file, one value per line.
Imports System.Data
Imports MySql.Data.MySqlClient
Imports VB = Microsoft.VisualBasic
Partial Public Class empleados
    Inherits System.Windows.Forms.Form

    Private Sub SalirToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''habilita todo lo sometido a dejarlo libre      
    Public Sub iconosact(ByVal truep As Boolean)
        tleditemp.Enabled = truep
        tlkillemp.Enabled = truep
        tlDeuda.Enabled = truep
        tlabonar.Enabled = truep
        tlPrepararpagos.Enabled = truep
        tlnuevoemp.Enabled = truep
    End Sub

    Private Sub empleados_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each money label gets the currency text from Mone appended, so the totals show their
        ' unit.
        Label2.Text = IDpais.ToString
        Label16.Text = "Deudas " & Mone.ToString
        Label15.Text = "Ultimo Pago por " & Mone.ToString
        Label38.Text = "Total Cargos " & Mone.ToString
        Label36.Text = "Total Deducciones " & Mone.ToString
        Label35.Text = "Total Pago " & Mone.ToString
        Label52.Text = "Total Pago acumulado en Mes " & Mone.ToString
        Label37.Text = "Sueldo Base " & Mone.ToString

        ' Clearing first keeps the three period options from being added twice if the form loads
        ' again.
        cmbperiodo.Items.Clear()
        cmbperiodo.Items.Add("Semanal")
        cmbperiodo.Items.Add("Quincenal")
        cmbperiodo.Items.Add("Mensual")
        ' These calls run in this order, ending with payroll "01" opened and the employee list
        ' filled with an empty filter.
        CONF_Perfil_Open()
        Listar_Perfiles()
        Abrir_Nomina("01")
        Listar_Empleados("")
        lempBorrar()
        TextBox1.Focus()
        Me.Location = New Point(4, 6)
        Me.Text = "Nómina de Empleados"

    End Sub
 
    Private Sub Listar_Sueldos()
        cmbsueldo.Items.Clear()
        Dim CONT As Integer 'empleados por sueldos                    
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Exit Sub
        ' A new DataTable on each call keeps rows from an earlier query out of the list.
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select emprid,emprdet from emprofile" & " order by emprid asc;"
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            CONT = 0
            If myData.Rows.Count > 0 Then
                For i As Integer = 0 To myData.Rows.Count - 1
                    ' Each entry joins the id and the upper-cased description, so id 3 with
                    ' "obrero" shows as "3-OBRERO".
                    cmbsueldo.Items.Add(myData.Rows(i).Item("emprid").ToString & "-" & myData.Rows(i).Item("emprdet").ToString.ToUpper) ''  List items
                Next
            End If
            ' The connection is closed on both the success and the error path.
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Listando perfiles de sueldo")
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlnuevoemp.Click
        ' tlsalvar is only enabled while editing (Bloq(False) turns it on), so this stops a second
        ' new record from wiping one in progress.
        If tlsalvar.Enabled Then Exit Sub 'si esta bloq
        If lblestado.Text = "Preparando Recibo" Then Exit Sub
        If Me.tlmodifperfil.Enabled = False Then
            MsgBox("No puede ejecutar ningún cambio mientras se configura el perfil del módulo", MsgBoxStyle.Exclamation, "Perfil en configuración")
            Exit Sub
        End If
        ' The nuevo flag marks the pending save as a new employee rather than an edit.
        nuevo = 1 '' va a crear uno nuevo 
        lblestado.Text = "Nuevo Empleado"
        Call Bloq(False)
        Call Lclear() ''limpia todos los datos del empleado
        TabC3.SelectTab(0)
        Call Listar_Sueldos()
        Call iconosact(False)
        Me.tlnuevoemp.Enabled = False
        Me.Text = "Empleados - Creando Nuevo"
        txtnombre.Focus()
    End Sub

    ''' <summary>
    ''' Bloq(True) makes the text fields read-only and disables the combos, dates and save/cancel.
    ''' Bloq(False) does the reverse, so these two groups always take opposite states.
    ''' </summary>
    Private Sub Bloq(ByVal truep As Boolean)
        txtnombre.ReadOnly = truep
        txtrif.ReadOnly = truep
        txtdir.ReadOnly = truep
        txttel.ReadOnly = truep
        txtcorreo.ReadOnly = truep
        txtobserva.ReadOnly = truep
        chkdescdeuda.Enabled = truep
        chkdiasfalta.Enabled = truep
        chkhorasfalta.Enabled = truep
        ndiasfaltados.Enabled = truep
        nhorasfaltadas.Enabled = truep
        txtdescuentadeuda.Enabled = truep
        lbltotvalor1.Enabled = truep
        lbltotvalor2.Enabled = truep
        lbltotvalor3.Enabled = truep
        lbltotvalor4.Enabled = truep
        lbltotvalor5.Enabled = truep
        ' Inverts truep so every control below gets the opposite state of the group above.
        If truep = True Then truep = False Else truep = True
        cmbsueldo.Enabled = truep
        cmbperiodo.Enabled = truep
        txtfecini.Enabled = truep
        TXTFECHAVACACION.Enabled = truep

        chkdivide.Enabled = truep

        chkprv1.Enabled = truep
        chkprv2.Enabled = truep
        chkprv3.Enabled = truep
        chkprv4.Enabled = truep
        chkprv5.Enabled = truep
        chkprv9.Enabled = truep

        txtislr.Enabled = truep
        tlsalvar.Enabled = truep
        tlcancel.Enabled = truep
    End Sub

    Private Sub Lclear()
        txtnombre.Text = ""
        txtrif.Text = ""
        txtdir.Text = ""
        txttel.Text = ""
        txtcorreo.Text = ""
        txtobserva.Text = ""

        cmbsueldo.Text = ""
        ' Numeric fields are reset to 0, not blank, so the number shows as "0".
        txtsueldo.Text = 0
        cmbperiodo.Text = ""
        txtquincena.Text = 0
        txtdeuda.Text = 0
        ' A new employee's start date defaults to the date shown on the main form's lblfecaja
        ' label.
        txtfecini.Text = main.lblfecaja.Text
        chkdivide.CheckState = System.Windows.Forms.CheckState.Checked

        txtFechaUltpago.Text = ""
        txtultimopagoS.Text = 0
        txtfechapresta.Text = ""
        TXTFECHAVACACION.Text = ""

        txtdiasfaltados.Text = 0
        txtHorasDescon.Text = 0

        txtperiodoAntes.Text = ""
        TXTPERIODITO.Text = 0

        txtFechaPeriA.Text = ""

        chkprv1.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkprv2.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkprv3.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkprv4.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkprv5.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkprv9.CheckState = System.Windows.Forms.CheckState.Unchecked

        txtislr.Text = 0

        txtacumulamonth.Text = 0
        ClearReciboE() ''limpia el recibo del empleado
    End Sub
    '''Cierra el perfil de configuración de nominas
    Private Function CONF_perfil_closed() As Boolean
        Dim Perfilnewp As String = RGlobaL & Empfolder & "Data\perfilE_01E_.dat" ''archivo
        Try
            ' Output mode creates or overwrites the file, so each save replaces the whole profile.
            ' File number 1 is fixed, so no other file may be open under that number at the same
            ' time.
            FileOpen(1, Perfilnewp, OpenMode.Output)
            'Conf general
            PrintLine(1, "Ü" & tx1.Text)
            PrintLine(1, "Ü" & tx2.Text)
            PrintLine(1, "Ü" & tx3.Text)
            PrintLine(1, "Ü" & tx4.Text)
            PrintLine(1, "Ü" & tx5.Text)
            PrintLine(1, "Ü" & tx6.Text)
            PrintLine(1, "Ü" & tx7.Text)
            ' tx8 is written three times, filling slots 8 to 10 of this ten-line block. The txp
            ' and txa blocks repeat the same pattern.
            PrintLine(1, "Ü" & tx8.Text)
            PrintLine(1, "Ü" & tx8.Text)
            PrintLine(1, "Ü" & tx8.Text)
            PrintLine(1, "Ü" & txp1.Text)
            PrintLine(1, "Ü" & txp2.Text)
            PrintLine(1, "Ü" & txp3.Text)
            PrintLine(1, "Ü" & txp4.Text)
            PrintLine(1, "Ü" & txp5.Text)
            PrintLine(1, "Ü" & txp6.Text)
            PrintLine(1, "Ü" & txp7.Text)
            PrintLine(1, "Ü" & txp8.Text)
            PrintLine(1, "Ü" & txp8.Text)
            PrintLine(1, "Ü" & txp8.Text)
            PrintLine(1, "Ü" & txa1.Text)
            PrintLine(1, "Ü" & txa2.Text)
            PrintLine(1, "Ü" & txa3.Text)
            PrintLine(1, "Ü" & txa4.Text)
            PrintLine(1, "Ü" & txa5.Text)
            PrintLine(1, "Ü" & txa6.Text)
            PrintLine(1, "Ü" & txa7.Text)
            PrintLine(1, "Ü" & txa8.Text)
            PrintLine(1, "Ü" & txa8.Text)
            PrintLine(1, "Ü" & txa8.Text)
            PrintLine(1, "Ü" & numax1.Text)
            PrintLine(1, "Ü" & numax2.Text)
            PrintLine(1, "Ü" & numax3.Text)
            PrintLine(1, "Ü" & cmcal1.Text)
            PrintLine(1, "Ü" & cmcal2.Text)
            PrintLine(1, "Ü" & cmcal3.Text)
            PrintLine(1, "Ü" & cmcal4.Text)
            PrintLine(1, "Ü" & cmcal5.Text)
            PrintLine(1, "Ü" & cmcal6.Text)
            PrintLine(1, "Ü" & cmcal7.Text)
            PrintLine(1, "Ü" & cmcal8.Text)
            ' Three empty "Ü" lines close the file, for 44 lines in all.
            PrintLine(1, "Ü")
            PrintLine(1, "Ü")
            PrintLine(1, "Ü")
            FileClose(1)
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando configuración de valores locales")
            ' The file is closed here too, so a failed write still frees file number 1; False
            ' tells the caller the save did not complete.
            FileClose(1)
            Return (False)
        End Try
    End Function


End Class
