''' <summary>
''' Payment control (soporte › "50C. Crear un Control de Cobro"): from date1 on, Acobro hides the
''' sales menus at start until the code in txtclave is typed; txtcontacto says whom to call. It
''' writes the line that Acobro reads, encrypted with Correo, to Ventas\10106.co1.
''' </summary>
Public Class ccobro

    Private Sub ccobro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label3.BackColor = MyColorDordaBex
    End Sub

    ''' <summary>
    ''' Writes the control file. Returns False when a field is empty or the file cannot be written.
    ''' </summary>
    Friend Function CrearControl() As Boolean
        If Trim(txtclave.Text) = "" Or Trim(txtcontacto.Text) = "" Then Return False
        Dim foNom As String = RGlobaL & Empfolder & "Ventas\" & 10106 & ".co1"
        Try
            FileOpen(1, foNom, OpenMode.Output)
            Dim wody As Correo = New Correo
            PrintLine(1, wody.EncriptarCadena(date1.Value.ToShortDateString & vbTab & Trim(txtclave.Text) & vbTab & Trim(txtcontacto.Text)))
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Errores_locales(Err.Number, ex.Message, "Creando Control de Cobro")
            Return False
        End Try
    End Function

    Private Sub btncrear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncrear.Click
        If Trim(txtclave.Text) = "" Then txtclave.Focus() : Exit Sub
        If Trim(txtcontacto.Text) = "" Then txtcontacto.Focus() : Exit Sub
        If CrearControl() Then
            MsgBox("¡Control de cobro creado para el " & date1.Value.ToShortDateString & "!", MsgBoxStyle.Information, "Control de cobro")
            Me.Close()
        Else
            MsgBox("¡No se pudo crear el control de cobro!", MsgBoxStyle.Exclamation, "Control de cobro")
        End If
    End Sub

    Private Sub ccobro_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub btnsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class
