''' <summary>
''' Manually records incoming stock for the product currently loaded in the invent form. The stock
''' is split across a main quantity, three deposit quantities and a unit cost. The KeyPress handlers
''' let only digits, Backspace and Enter through, plus a decimal separator (normalised by
''' Cambiadecimales) unless invent's unit combo reads "UNI". Enter moves focus along txtexistencia,
''' txtdeposito1, txtdeposito2, txtdeposito3 and then the save button. Saving adds the quantities to
''' the product row through CrearVarios, reloads the product in invent, and writes history and
''' inventory-movement records before the form closes.
''' </summary>
Public Class Entradasinv
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub txtexistencia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtexistencia.KeyPress
        ' A "UNI" product is counted in whole units, so only digits, Backspace and Enter pass
        ' here; any other key is swallowed by turning it into ChrW(0).
        If invent.cmbuni.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            ' Either separator typed is swapped for the code Cambiadecimales returns, before the
            ' filter below checks it.
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If
        If e.KeyChar = ControlChars.Cr Then
            txtdeposito1.Focus()
        End If
    End Sub
    Private Sub txtdeposito1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito1.KeyPress
        ' And binds tighter than Or, so this means ("UNI" and ".") or ("UNI" and ","): separators
        ' are dropped for unit-counted products, and the resulting ChrW(0) also fails the Select
        ' below.
        If invent.cmbuni.Text = "UNI" And e.KeyChar = "." Or invent.cmbuni.Text = "UNI" And e.KeyChar = "," Then
            e.KeyChar = ChrW(0)
        End If
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select

        If e.KeyChar = ControlChars.Cr Then
            txtdeposito2.Focus()
        End If

    End Sub
    Private Sub txtdeposito2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito2.KeyPress
        If invent.cmbuni.Text = "UNI" And e.KeyChar = "." Or invent.cmbuni.Text = "UNI" And e.KeyChar = "," Then
            e.KeyChar = ChrW(0)
        End If
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = ControlChars.Cr Then
            txtdeposito3.Focus()
        End If

    End Sub
    Private Sub txtdeposito3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito3.KeyPress
        If invent.cmbuni.Text = "UNI" And e.KeyChar = "." Or invent.cmbuni.Text = "UNI" And e.KeyChar = "," Then
            e.KeyChar = ChrW(0)
        End If
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        ' Enter moves on to save only while the button is enabled; otherwise focus stays in this
        ' box.
        If e.KeyChar = ControlChars.Cr And cmdsalvar.Enabled Then
            Me.cmdsalvar.Focus()
        End If
    End Sub

    Private Sub cmdsalvar_Click(sender As Object, e As EventArgs) Handles cmdsalvar.Click
        ' Empty or non-numeric quantity boxes are rewritten to 0 so the CDbl sums below do not
        ' throw.
        If Not IsNumeric(txtexistencia.Text) Then
            txtexistencia.Text = 0
        End If
        If Not IsNumeric(txtdeposito1.Text) Then
            txtdeposito1.Text = 0
        End If
        If Not IsNumeric(txtdeposito2.Text) Then
            txtdeposito2.Text = 0
        End If
        If Not IsNumeric(txtdeposito3.Text) Then
            txtdeposito3.Text = 0
        End If
        ' In Visual Basic an empty string equals Nothing, so a blank product code also stops here.
        If invent.txtcode.Text = Nothing Then
            MsgBox("¡No se encuentra el producto!", MsgBoxStyle.Critical, "Existencia = 0")
            Exit Sub
        End If
        Dim existencia As Double
        Dim totalexistencia As Double
        ' Example: 2 + 1.5 + 0 + 0 gives 3.5 as the total quantity entered.
        existencia = CDbl(txtexistencia.Text) + CDbl(txtdeposito1.Text) + CDbl(txtdeposito2.Text) + CDbl(txtdeposito3.Text)
        totalexistencia = CDbl(invent.lblentradas.Text)
        ' In correction mode the method returns after normalising the boxes, without updating
        ' anything.
        If Me.Text = "Corregir Entrada de Productos" Then
            Exit Sub
        End If
        If existencia = 0 Then
            MsgBox("¡No hay ninguna existencia que registrar!", MsgBoxStyle.Critical, "Existencia = 0")
            Exit Sub
        End If
        ' CDbl followed by string conversion follows the current culture, so a comma decimal
        ' becomes a dot for SQL (3,5 becomes "3.5"). With a cost of 10 and a total of 3.5,
        ' pentradasx grows by 3.5, ptotalentradas by 35, and pcostoxuniini is overwritten with 10.
        ' Backslashes and single quotes in the code are doubled.
        If CrearVarios("UPDATE productos SET pexiste = pexiste + " & Replace(CDbl(txtexistencia.Text), ",", ".") & _
       ", pdeposito1 = pdeposito1 + " & Replace(CDbl(txtdeposito1.Text), ",", ".") & _
         ", pdeposito2 = pdeposito2 + " & Replace(CDbl(txtdeposito2.Text), ",", ".") & _
         ", pdeposito3 = pdeposito3 + " & Replace(CDbl(txtdeposito3.Text), ",", ".") & _
         ", pcostoxuniini =" & Replace(CDbl(txtcosto.Text), ",", ".") & _
         ", pentradasx =pentradasx +" & Replace(existencia, ",", ".") & _
         ", ptotalentradas =ptotalentradas +" & Replace(CDbl(txtcosto.Text) * existencia, ",", ".") & _
        " WHERE pcode ='" & Replace(Replace(invent.txtcode.Text, "\", "\\"), "'", "''") & "' ;") Then
            ' The reload comes before the record calls, which read invent's description and price
            ' fields.
            invent.FindProduct(Trim(invent.txtcode.Text))
            ' The cost is stored rounded to decTot decimals and dated by main's cash-date label.
            Hist_comprasSave(main.lblfecaja.Text, "", "Entrada Manual de existencias ", existencia, Math.Round(CDbl(txtcosto.Text), decTot), 0, 0, invent.txtcode.Text)
            Modifica_inventarioTodos(main.lblfecaja.Text, 0, invent.txtcode.Text, invent.txtdescribe.Text, existencia, CDbl(invent.txtprecio1.Text), Math.Round(CDbl(txtcosto.Text), decTot), main.lblfecaja.Text, main.lblhora.Text, "Entrada de Existencia Manual ", UserOnline, YoSoy, False)
            MsgBox("¡Actualizado satisfactoriamente", MsgBoxStyle.Information, "Aplicado")
            Me.Close()
            Me.Dispose()
        Else
            ' Any false result from CrearVarios is reported as a missing product, and invent
            ' reloads the product so it shows the stored values.
            MsgBox("¡No se encuentra el producto!", MsgBoxStyle.Critical, "Existencia = 0")
            invent.FindProduct(Trim(invent.txtcode.Text))
        End If
    End Sub

    Private Sub txtdeposito1_TextChanged(sender As Object, e As EventArgs) Handles txtdeposito1.TextChanged

    End Sub
End Class
