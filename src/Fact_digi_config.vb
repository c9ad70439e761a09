''' <summary>
''' Loads, edits and saves the folio configuration: two keys, the environment code, the
''' numbering-mode code, and three prefixes, each with a start and an end value, all kept as lines
''' in a text file under the Servicios folder. Guarda_ConfDfacture writes each field after a '#' and
''' Abre_confDfacture strips that first character and assigns lines by position, so both must keep
''' the same order. Environment and mode are stored as 0/1 in labels and shown as text in the combos
''' through the STR/INT function pairs. Editing unlocks the fields with Lubki(False), and a
''' successful save locks them again.
''' </summary>
Public Class Fact_digi_config
    'Configuración de Llaves para manejo de Folios 
    Dim DfactureCOLv As DfactureCOL = New DfactureCOL

    ''' <summary>
    ''' Combo items must be added before Abre_confDfacture runs, because it sets each combo's Text
    ''' from the stored codes.
    ''' </summary>
    Private Sub Fact_digi_config_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbmodalidad.Items.Clear()
        cmbmodalidad.Items.Add(LModalidadSTR(0))
        cmbmodalidad.Items.Add(LModalidadSTR(1))

        ComboBox1.Items.Clear()
        ComboBox1.Items.Add(LAmbientSTR(0))
        ComboBox1.Items.Add(LAmbientSTR(1))

        Abre_confDfacture()

        csa1.Text = LoadSecuencial_Numbers("a"c)
        csa2.Text = LoadSecuencial_Numbers("b"c)
        csa3.Text = LoadSecuencial_Numbers("c"c)

        ' Val reads non-numeric or empty text as 0, so "10", "5" and "" give 15.
        Label13.Text = Val(csa1.Text) + Val(csa2.Text) + Val(csa3.Text)
    End Sub
    Public Function Guarda_ConfDfacture() As Boolean
        Try
            ' File number 1 is also used by Abre_confDfacture, and OpenMode.Output replaces any
            ' existing contents.
            FileOpen(1, RGlobaL + Empfolder + "Servicios\" & "DfactureCOL_Key.dll", OpenMode.Output)
            PrintLine(1, "#" + txtokemempresa.Text)
            PrintLine(1, "#" + txtokemauthoriza.Text)
            PrintLine(1, "#" + lblambient.Text)
            PrintLine(1, "#" + lblrangu.Text)
            PrintLine(1, "#" + pref1.Text)
            PrintLine(1, "#" + pref2.Text)
            PrintLine(1, "#" + pref3.Text)
            PrintLine(1, "#" + ri1.Text)
            PrintLine(1, "#" + ri2.Text)
            PrintLine(1, "#" + ri3.Text)
            PrintLine(1, "#" + rf1.Text)
            PrintLine(1, "#" + rf2.Text)
            PrintLine(1, "#" + rf3.Text)

            ' These eight lines follow the 13 fields, giving 21 lines in total, which matches the
            ' 21 slots of linesp in Abre_confDfacture.
            PrintLine(1, "#")
            PrintLine(1, "#")
            PrintLine(1, "#")
            PrintLine(1, "#")
            PrintLine(1, "#")
            PrintLine(1, "#")
            PrintLine(1, "#")
            PrintLine(1, "#")
            FileClose(1)
            Return True
        Catch ex As Exception
            ' Closing in the catch releases file number 1 so a later FileOpen(1, ...) can reuse
            ' it.
            FileClose(1)
            Return False
        End Try
    End Function
    Public Function Abre_confDfacture() As Boolean
        Dim FILE_NAMES As String = RGlobaL + Empfolder + "Servicios\" & "DfactureCOL_Key.dll"
        ' linesp(20) has slots 0 to 20, one per line of the saved layout.
        Dim linesp(20) As String
        Dim a As Integer = 0
        Try
            ' When the file does not exist, the function exits with the default False and the
            ' controls keep their current values.
            If My.Computer.FileSystem.FileExists(FILE_NAMES) = False Then Exit Function
            FileOpen(1, FILE_NAMES, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Do Until EOF(1)
                ' Mid(..., 2) drops the leading '#', so a field saved as "#" reads back as "".
                linesp(a) = Mid(LineInput(1), 2)
                a += 1
            Loop
            FileClose(1)
            'DfactureCOL
            txtokemempresa.Text = linesp(0)
            txtokemauthoriza.Text = linesp(1)
            ' Val turns a non-numeric code into 0, and LAmbientSTR maps every value except 1 to
            ' the demo text; "1" shows the production text.
            lblambient.Text = Val(linesp(2))
            ComboBox1.Text = LAmbientSTR(CInt(Val(lblambient.Text)))
            lblrangu.Text = linesp(3)
            cmbmodalidad.Text = LModalidadSTR(CInt(Val(lblrangu.Text)))

            pref1.Text = linesp(4)
            pref2.Text = linesp(5)
            pref3.Text = linesp(6)
            ri1.Text = linesp(7)
            ri2.Text = linesp(8)
            ri3.Text = linesp(9)
            rf1.Text = linesp(10)
            rf2.Text = linesp(11)
            rf3.Text = linesp(12)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    Private Sub tlexit_Click(sender As Object, e As EventArgs) Handles tlexit.Click
        Me.Close()
        Me.Dispose()
    End Sub


    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles tldsave.Click
        ' The buttons switch before the save, but Lubki(True) runs only on success, so after a
        ' failed save the fields stay editable.
        tldsave.Enabled = False
        tledit.Enabled = True
        If Guarda_ConfDfacture() = True Then
            MsgBox("Almacenado Satisfactoriamente", MsgBoxStyle.Information, "Configuración Satsfactoria")
            Lubki(True)
        Else
            MsgBox("No se Almacenaron los cambios", MsgBoxStyle.Exclamation, "Configuración Incompleta")
        End If
    End Sub

    ''' <summary>
    ''' Only 1 gives the production text. LAmbientINT reverses it, returning 1 for that exact string
    ''' and 0 for anything else.
    ''' </summary>
    Public Function LAmbientSTR(iname As Integer) As String
        Dim ambiente As String = ""
        If iname = 1 Then
            ambiente = "Ambiente de Producción"
        Else
            ambiente = "Ambiente Demostrativo"
        End If
        Return ambiente
    End Function
    Public Function LAmbientINT(iname As String) As Integer
        Dim ambiente As Integer = 0
        If iname = "Ambiente de Producción" Then
            ambiente = 1
        Else
            ambiente = 0
        End If
        Return ambiente
    End Function
    Public Function LModalidadSTR(iname As Integer) As String
        Dim modalidad As String = ""
        If iname = 1 Then
            modalidad = "Consecutivo Manual sin prefijo"
        Else
            modalidad = "Consecutivo Manual con prefijo"
        End If
        Return modalidad
    End Function
    Public Function LModalidadINT(iname As String) As Integer
        Dim modalidad As Integer = 0
        If iname = "Consecutivo Manual sin prefijo" Then
            modalidad = 1
        Else
            modalidad = 0
        End If
        Return modalidad
    End Function

    Private Sub cmbmodalidad_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmodalidad.SelectedIndexChanged
        ' The Focused check makes only a user's selection update the label, not Text changes set
        ' in code during loading.
        If Not cmbmodalidad.Focused Then Exit Sub
        lblrangu.Text = LModalidadINT(cmbmodalidad.Text)
    End Sub
    Private Sub ObtenerFoliosRestantesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ObtenerFoliosRestantesToolStripMenuItem.Click
        ' The query runs only outside edit mode, where save is disabled, and only when both keys
        ' are filled in.
        If tldsave.Enabled = True Then Exit Sub

        If txtokemauthoriza.Text = "" Or txtokemempresa.Text = "" Then Exit Sub

        Dim foliosR As String = DfactureCOLv.FoliosRestantes()
        ' An empty result from FoliosRestantes counts as failure and shows "-".
        If foliosR <> "" Then
            tlr1.Text = foliosR
        Else
            MsgBox("¡No se puede Obtener Información de los folios Restantes!", MsgBoxStyle.Exclamation, "Folios Restantes")
            tlr1.Text = "-"
        End If
    End Sub

    Private Sub lblmodel_Click(sender As Object, e As EventArgs) Handles lblmodel.Click

    End Sub

    Private Sub tledit_Click(sender As Object, e As EventArgs) Handles tledit.Click
        Lubki(False)
        tldsave.Enabled = True
        tledit.Enabled = False
        txtokemempresa.Focus()
    End Sub
    ''' <summary>
    ''' True makes the text boxes read-only and disables the combos; False makes them editable and
    ''' enables the combos.
    ''' </summary>
    Public Sub Lubki(trueo As Boolean)
        txtokemauthoriza.ReadOnly = trueo
        txtokemempresa.ReadOnly = trueo

        pref1.ReadOnly = trueo
        pref2.ReadOnly = trueo
        pref3.ReadOnly = trueo

        ri1.ReadOnly = trueo
        ri2.ReadOnly = trueo
        ri3.ReadOnly = trueo

        rf1.ReadOnly = trueo
        rf2.ReadOnly = trueo
        rf3.ReadOnly = trueo

        ' The flag is inverted so the combos' Enabled is always the opposite of the text boxes'
        ' ReadOnly.
        If trueo = True Then trueo = False Else trueo = True

        ComboBox1.Enabled = trueo
        cmbmodalidad.Enabled = trueo
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If Not ComboBox1.Focused Then Exit Sub
        lblambient.Text = LAmbientINT(ComboBox1.Text)
    End Sub
End Class
