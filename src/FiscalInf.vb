''' <summary>
''' Runs maintenance and report commands on a fiscal printer from one form. Each option radio button
''' writes a fixed command text into LblWhat. Button1_Click reads that text, creates a fiscales
''' object and calls the matching method with the printer name held in lblprinter. It then appends
''' progress and result lines to TextBox1. A second group of radio buttons sets chkmodo1, which is
''' passed to both Z report calls. The KeyPress handlers limit the number boxes to digits and let
''' Enter move focus along the input chain toward Button1.
''' </summary>
Public Class FiscalInf
    ''' <summary>
    ''' Mode value passed as the last argument of both Z report calls. RadioButton5, 6 and 10 set it
    ''' to 0, 1 and 2; it stays 0 until one of them is checked.
    ''' </summary>
    Dim chkmodo1 As Integer = 0
    Private Sub FiscalInf_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        label1.BackColor = MyColorDordaBex
        LblWhat.Text = Nothing
        ' Every fiscales call in Button1_Click receives lblprinter.Text as the printer to talk to.
        lblprinter.Text = ImpFact.ToString

        ' The list is cleared before adding so a repeated load does not duplicate items. Text
        ' starts as "Factura", the first item, and is later passed as the document type to the
        ' audit memory query.
        cmbtipo.Items.Clear()
        cmbtipo.Text = "Factura"
        cmbtipo.Items.Add("Factura")
        cmbtipo.Items.Add("Nota de Credito")

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' In VB an empty string also equals Nothing, so a blank label is treated as no option
        ' selected.
        If LblWhat.Text = Nothing Then
            MsgBox("¡No ha seleccionado ninguna opción!", MsgBoxStyle.Exclamation, "Seleccione una opción")
            Exit Sub
        End If

        ' The output is cleared before dispatch, so any branch that exits early leaves TextBox1
        ' empty. Each branch compares LblWhat.Text exactly with a string set by a radio handler;
        ' text that matches no branch does nothing.
        TextBox1.Clear()
        Dim myFiscal As New fiscales
        ' buscando que funcion se hara
        'estado de la impresora
        If LblWhat.Text = "Estado de la Impresora" Then
            TextBox1.Text = "Verificando estado de Impresora" & vbCrLf
            If myFiscal.Get_CheckPF(lblprinter.Text) = True Then
                TextBox1.Text = TextBox1.Text & "Impresora en perfecto estado" & vbCrLf
            Else
                TextBox1.Text = TextBox1.Text & "Imposible comunicar con impresora" & vbCrLf
            End If

            'reconectar la impresora fiscal
        ElseIf LblWhat.Text = "Reconectar Impresora" Then
            TextBox1.Text = "Reconectando Impresora" & vbCrLf
            ' Order matters: ports are closed first, then the printer is initialised, then its
            ' functions are queried. The resulting serial is read from SerialMaquinaN afterwards.
            myFiscal.Set_CerrarPuertos(lblprinter.Text) 'cerramos puertos con impresora fiscal
            myFiscal.Set_IniciaPF(lblprinter.Text)      'Establecemos parametros de configuracion de la impresora fiscal
            myFiscal.Get_FuncionesPF(lblprinter.Text, 0)   'Obtenemos, Modelo (o todas las funciones), serial de la impresoras

            ' A blank or whitespace-only serial counts as a failed reconnect and sets the shared
            ' PFNerror flag, which chooses the message below.
            If Trim(SerialMaquinaN.ToString).Length < 1 Then PFNerror = True
            If Not PFNerror Then
                TextBox1.Text = TextBox1.Text & "Impresora Reconectada satisfactoriamente." & vbCrLf
                MsgBox("La impresora Fiscal fue configurada Satisfactoriamente " & vbCrLf & lblprinter.Text & ", Serial: " & SerialMaquinaN.ToString, vbInformation + vbOKOnly, "Impresora Fiscal")
            Else
                TextBox1.Text = TextBox1.Text & "No puede configurarse la impresora" & vbCrLf
                MsgBox("No Existe ninguna Impresora fiscal Instalada" & vbCrLf & "Verifique la Instalación de la misma o seleccione una impresora no fiscal", vbCritical + vbOKOnly, "Impresora Fiscal")
            End If

            'cierre fiscal X     
        ElseIf LblWhat.Text = "Realizar un Cierre X" Then
            TextBox1.Text = "Solicitando un Cierre X" & vbCrLf
            If myFiscal.Set_CierreX(lblprinter.Text) = True Then
                TextBox1.Text = TextBox1.Text & "Cierre X, Satisfactorio" & vbCrLf
            Else
                TextBox1.Text = TextBox1.Text & "Imposible realizar Cierre X" & vbCrLf
            End If

            'cierre fiscal z  
        ElseIf LblWhat.Text = "Realizar un Cierre Z" Then
            ' Declining returns at once, leaving TextBox1 empty because it was cleared above.
            Dim Respuest As Short = MsgBox("CIERRE Z: (Finaliza la jornada fiscal del dia)" & vbCrLf & " La impresión innecesaria de un Cierre Z puede Reducir la vida de la Impresora Fiscal" & vbCrLf & "¿Seguro que desea continuar?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Cierre Fiscal Z")
            If Respuest = vbNo Then Exit Sub
            TextBox1.Text = "Solicitando un Cierre Fiscal Z" & vbCrLf
            If myFiscal.Set_CierreZ(lblprinter.Text) = True Then
                TextBox1.Text = TextBox1.Text & "Cierre Z, satisfactorio" & vbCrLf
            Else
                TextBox1.Text = TextBox1.Text & "Imposible realizar Cierre Z" & vbCrLf
            End If

            ' reporte Z por Numeros   
        ElseIf LblWhat.Text = "Reporte Z por Numeros" Then
            ' Legaliza must return True before either Z report is allowed.
            If Not Legaliza() Then Exit Sub
            ' Checks run in order: empty first, then numeric. The first failing box gets focus.
            ' For example, "5" and "" stop at txtnzeta2.
            If txtNzeta1.Text = Nothing Then txtNzeta1.Focus() : Exit Sub
            If txtnzeta2.Text = Nothing Then txtnzeta2.Focus() : Exit Sub
            If Not IsNumeric(txtNzeta1.Text) Then txtNzeta1.Focus() : Exit Sub
            If Not IsNumeric(txtnzeta2.Text) Then txtnzeta2.Focus() : Exit Sub

            TextBox1.Text = "Preparando un Reporte Z por numeros desde, hasta" & vbCrLf
            ' Both numbers are passed as text together with the chkmodo1 mode.
            If myFiscal.GET_ReporteZporNumeros(lblprinter.Text, txtNzeta1.Text, txtnzeta2.Text, chkmodo1) = True Then
                TextBox1.Text = TextBox1.Text & "Reporte Z por (Numeros desde: " & txtNzeta1.Text & ", desde: " & txtnzeta2.Text & " satisfactorio" & vbCrLf
            Else
                TextBox1.Text = TextBox1.Text & "¡No se encuentran los reportes!" & vbCrLf
            End If


            'Reporte z por fechas
        ElseIf LblWhat.Text = "Reporte Z por Fechas" Then
            If Not Legaliza() Then Exit Sub
            ' validando fechas
            If txtfecha1.Text = Nothing Then txtfecha1.Focus() : Exit Sub
            If txtfecha2.Text = Nothing Then txtfecha2.Focus() : Exit Sub

            TextBox1.Text = "Preparando un Reporte Z desde - hasta ..." & vbCrLf
            If myFiscal.Get_ReporteZporFechas(lblprinter.Text, txtfecha1.Text, txtfecha2.Text, chkmodo1) = True Then
                TextBox1.Text = TextBox1.Text & "Reporte Z por fecha desde: " & txtfecha1.Text & ", hasta: " & txtfecha2.Text & ", satisfactorio" & vbCrLf
            Else
                TextBox1.Text = TextBox1.Text & "¡No se encuentra el reporte!" & vbCrLf
            End If

        ElseIf LblWhat.Text = "Documento en Memoria #" Then 'memoria de auditoria por numero
            ' Only the starting number is validated; txtnhasta is passed as typed and may be
            ' empty.
            If txtndesde.Text = Nothing Then txtndesde.Focus() : Exit Sub
            If Not IsNumeric(txtndesde.Text) Then txtndesde.Focus() : Exit Sub
            TextBox1.Text = "Consultando en Memoria de auuditoria el Documento tipo (" & cmbtipo.Text & ") Numero #: " & txtndesde.Text & vbCrLf
            ' The type text from cmbtipo is passed with both numbers, so the query depends on the
            ' combo keeping one of its two list values.
            If myFiscal.Get_MemoriaAuditoriA(lblprinter.Text, txtndesde.Text, txtnhasta.Text, cmbtipo.Text) = True Then
                TextBox1.Text = TextBox1.Text & "Encontrado el documento Factura satisfactoriamente ..." & vbCrLf
            Else
                TextBox1.Text = TextBox1.Text & "¡No se encuentra el Documento (" & txtndesde.Text & ")!" & vbCrLf
            End If
        End If

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' The text written here must match the string compared in Button1_Click exactly, or the
        ' button does nothing.
        LblWhat.Text = "Estado de la Impresora"
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LblWhat.Text = "Reconectar Impresora"
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LblWhat.Text = "Realizar un Cierre X"
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LblWhat.Text = "Realizar un Cierre Z"
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LblWhat.Text = "Reporte Z por Numero"
    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LblWhat.Text = "Reporte Z por Fecha"
    End Sub

    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        LblWhat.Text = "Reporte Z por Numeros"
    End Sub

    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        LblWhat.Text = "Reporte Z por Fechas"
    End Sub

    Private Sub txtNzeta2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnzeta2.KeyPress
        ' Digits, Backspace and Enter pass. Any other key becomes Chr(0) and inserts nothing.
        ' Pasted text bypasses this filter, which is why Button1_Click also checks IsNumeric.
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr
            Case Else : e.KeyChar = Chr(0)
        End Select

        ' Enter moves on to Button1 only once the box holds text.
        If (e.KeyChar = Chr(13) And Not txtnzeta2.Text = Nothing) Then Button1.Focus()

    End Sub

    Private Sub txtNzeta1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNzeta1.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr
            Case Else : e.KeyChar = Chr(0)
        End Select
        ' Enter chains focus from txtNzeta1 to txtnzeta2 to Button1.
        If (e.KeyChar = Chr(13) And Not txtNzeta1.Text = Nothing) Then txtnzeta2.Focus()

    End Sub

    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
        LblWhat.Text = "Documento en Memoria #"
    End Sub

    Private Sub chkmodo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub RadioButton5_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        ' Each mode button writes a constant, so chkmodo1 keeps the value from the last handler
        ' that ran.
        chkmodo1 = 0
    End Sub

    Private Sub RadioButton6_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        chkmodo1 = 1
    End Sub

    Private Sub RadioButton10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton10.CheckedChanged
        chkmodo1 = 2
    End Sub

    Private Sub FacturarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub FiscalInf_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The form disposes itself while closing, so it cannot be shown again after closing.
        Me.Dispose()
    End Sub

    Private Sub RegresarAVentasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegresarAVentasToolStripMenuItem.Click
        ' Close raises FormClosing, which already disposes the form before the next line runs.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub txtndesde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtndesde.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr
            Case Else : e.KeyChar = Chr(0)
        End Select
        ' Enter chains from txtndesde to txtnhasta, but only when txtndesde has text.
        If e.KeyChar = Chr(13) And Not txtndesde.Text = Nothing Then txtnhasta.Focus()
    End Sub

    Private Sub txtndesde_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtndesde.TextChanged

    End Sub

    Private Sub txtnhasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnhasta.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr
            Case Else : e.KeyChar = Chr(0)
        End Select
        ' Unlike the other boxes, Enter here moves to Button1 even when the box is empty, matching
        ' its lack of validation.
        If (e.KeyChar = Chr(13)) Then Button1.Focus()
    End Sub

    Private Sub cmbtipo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbtipo.KeyPress
        ' Every key except Enter is replaced by Chr(0), so the type can only be picked from the
        ' list. Enter then moves to txtndesde.
        Select Case e.KeyChar
            Case ControlChars.Cr
            Case Else : e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then txtndesde.Focus()
    End Sub
End Class
