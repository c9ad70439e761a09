' Maintains products in the inventory form. It computes costs, switches the form into edit mode,
' deletes products after dependency checks, filters keyboard input per field, fills the combo
' lists, and builds a purchase-history table for print preview. The save button's enabled state is
' the shared edit-in-progress flag: the modify handler sets it, and the closing, modify and delete
' handlers refuse to act while it is on. Cost changes flow from calcularElCosto into
' CalculoPreciosVenta. The history loader fills dbtemp and the item counters before opening the
' preview, so they are ready when the page handlers run.
Imports System
Imports System.Math
Imports MySql.Data.MySqlClient
Imports System.Text
Imports System.Data.Odbc
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports TfhkaNet.IF


Partial Public Class invent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Surcharge amounts are the invoice cost times each percentage over 100, rounded to decRen
    ''' decimals. The percentage first passes through Format "00.00", which rounds it to two
    ''' decimals. For example, invoice 200 at 10% gives 20. With evalor True the full cost is
    ''' rebuilt as invoice plus both surcharges. Otherwise the full cost is kept and the second
    ''' surcharge absorbs the difference.
    ''' </summary>
    Private Sub calcularElCosto(ByVal evalor As Boolean)
        Dim ctotal As Double
        ' A non-numeric invoice cost resets the invoice and both surcharge percentages and amounts
        ' to zero, so the CDbl calls below cannot fail on it.
        If Not IsNumeric(txtcostfact.Text) Then
            txtcostfact.Text = 0
            txtprcosto1.Text = 0 : lblprcosto1.Text = 0
            txtprcosto2.Text = 0 : lblprcosto2.Text = 0
        End If
        If Not IsNumeric(txtprcosto1.Text) Then txtprcosto1.Text = 0 : lblprcosto1.Text = 0
        If Not IsNumeric(txtprcosto2.Text) Then txtprcosto2.Text = 0 : lblprcosto2.Text = 0
        If Not IsNumeric(lblelcostofull.Text) Then lblelcostofull.Text = 0
        lblprcosto1.Text = Math.Round(CDbl(txtcostfact.Text) * CDbl(Format(CDbl(txtprcosto1.Text), "00.00")) / 100, decRen)
        lblprcosto2.Text = Math.Round(CDbl(txtcostfact.Text) * CDbl(Format(CDbl(txtprcosto2.Text), "00.00")) / 100, decRen)


        If evalor = True Then
            ' With no invoice cost and no full cost there is nothing to derive, so the method
            ' leaves early and sale prices are not recalculated.
            If CDbl(txtcostfact.Text) = 0 And CDbl(lblelcostofull.Text) = 0 Then Exit Sub
            ctotal = (CDbl(txtcostfact.Text) + CDbl(lblprcosto1.Text) + CDbl(lblprcosto2.Text))
            ' When the surcharges sum to zero but a full cost already exists, the full cost is
            ' copied back into the invoice field instead of being overwritten with 0.
            If CDbl(lblelcostofull.Text) > 0 And ctotal = 0 Then txtcostfact.Text = lblelcostofull.Text : ctotal = CDbl(lblelcostofull.Text)
            lblelcostofull.Text = Format(ctotal, "0.00")
        Else
            ctotal = (CDbl(txtcostfact.Text) + CDbl(lblprcosto1.Text))
            ' In this mode the second surcharge is replaced by what is left of the full cost after
            ' the invoice and the first surcharge. For example, full 250, invoice 200 and 20
            ' gives 30.00.
            lblprcosto2.Text = Format(CDbl(lblelcostofull.Text) - ctotal, "0.00")

        End If
        ' Sale prices are refreshed from the new cost figures on every path that does not exit
        ' early.
        CalculoPreciosVenta()
    End Sub

    'si no ha terminado el proceso de salvar entonces no deja salir
    Private Sub invent_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The save button is only enabled while an edit is in progress, because the modify handler
        ' turns it on. It therefore serves as the flag for blocking the close.
        If cmdsalvar.Enabled = False Then
            e.Cancel = False
        Else
            MsgBox("¡No puede cerrar esta ventana hasta Finalizar las modificaciones!", vbCritical, "Finalizar Inventario")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Does nothing while another edit is active or when no product code is entered. Otherwise it
    ''' reloads the product from the code, enables save and cancel, unlocks the controls, and fills
    ''' any blank combo with its default.
    ''' </summary>
    Private Sub ModificarYAgregarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificarYAgregarToolStripMenuItem.Click
        Dim comprone As Boolean
        comprone = cmdsalvar.Enabled
        If comprone = True Then Exit Sub
        comprone = txtcode.Text = ""
        If comprone = True Then Exit Sub
        FindProduct(txtcode.Text)
        ' Sets the toton and Esnuevo flags, which are read elsewhere, to mark that an existing
        ' product is being edited.
        toton = True : Esnuevo = 0
        cmdsalvar.Enabled = True
        cmdcancel.Enabled = True
        GuardarToolStripMenuItem.Enabled = True
        CancelarToolStripMenuItem.Enabled = True
        Inv_bloqCotroles(False)
        llamalistaSTR()
        ' The sale-currency combo stays locked unless pricing in another currency is allowed.
        If PvpEnOtraMOneda = False Then cmbmonedappal.Enabled = False
        Button1.Enabled = False
        txtsearch.Enabled = False
        ' Keeps the numeric product type of the loaded product in micombo.
        micombo = Val(DevTipoProdINT(cmbtipoA.Text))
        TabControl1.SelectTab(0)
        txtdescribe.Focus()
    End Sub


    ''' <summary>
    ''' Deletion is refused when the product has committed or in-production stock, has inventory
    ''' movements, is part of a composite product, or is used in a production formula. Each refusal
    ''' shows its own message and stops.
    ''' </summary>
    Private Sub EliminarProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarProductoToolStripMenuItem.Click
        Dim comprone As Boolean, getthis As String
        comprone = cmdsalvar.Enabled
        If comprone = True Then Exit Sub

        comprone = txtcode.Text = ""
        If comprone = True Then Exit Sub

        FindProduct(txtcode.Text)
        comprone = txtcomprometido.Text > 0 Or txtproduce.Text > 0
        If comprone = True Then MsgBox("¡No puede Eliminar este producto mientras tenga existencia: comprometida, apartada o en producción", vbExclamation, "Inventarios") : Exit Sub

        comprone = lblinventinicial.Text > 0
        If comprone = True Then MsgBox("¡Este producto tiene movimiento de Inventario!" & vbNewLine & "¡No puede ser Eliminado!", vbCritical, "Error al Eliminar") : Exit Sub

        ' For any type code other than 1, the product is checked for inclusion in composite
        ' products before deletion is allowed.
        comprone = DevTipoProdINT(cmbtipoA.Text) <> 1
        If comprone = True Then
            If RevisarinComb(txtcode.Text, "<> 4") = True Then
                MsgBox("¡Este producto esta Incluido en Uno o mas productos Compuestos!" & vbNewLine & "¡No puede ser Eliminado!", vbCritical, "Producto Vinculado a Otro") : Exit Sub
            End If
        End If

        comprone = RevisarInProduce(txtcode.Text)
        If comprone = True Then MsgBox("¡Este producto esta incluido en una o más formulas de produccion, No puede eliminarse!", vbCritical, "Producto vinculado a formula de produccion") : Exit Sub

        getthis = MsgBox("¿Desea Eliminar este producto?" & vbNewLine & "#" & txtcode.Text & ", " & Microsoft.VisualBasic.Left(txtdescribe.Text, 30) & "...", vbQuestion + MsgBoxStyle.YesNo, "Eliminar producto")
        ' MsgBox returns 7 for No, which cancels the deletion.
        If getthis = 7 Then Exit Sub

        ' HRespA is cleared first, and the delete runs only if it is True after the Seguro(9, "")
        ' call.
        HRespA = False
        Seguro(9, "")
        If HRespA = True Then
            comprone = CrearVarios("DELETE FROM productos where pcode ='" & MySqlHelper.EscapeString(txtcode.Text) & "'")
            If comprone = True Then
                ' After the row is deleted, the product's history file is removed from Data\inh.
                ' This is the same file name Hist_comprasOpen reads when no year is given.
                If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Data\inh\" & txtcode.Text & ".d3x") = True Then My.Computer.FileSystem.DeleteFile(RGlobaL & Empfolder & "Data\inh\" & txtcode.Text & ".d3x")
                eliminarImagen()
                ' For type 1 products, their own component rows in combosS are also deleted,
                ' before the form is reloaded with mi_carga(False).
                If DevTipoProdINT(cmbtipoA.Text) = 1 Then CrearVarios("DELETE FROM combosS where ccode1 ='" & MySqlHelper.EscapeString(txtcode.Text) & "';")
                mi_carga(False)
                MsgBox("¡Producto Eliminado Satisfactoriamente!", vbInformation, "Producto Eliminado")
            Else
                MsgBox("¡Petición no realizada!", vbInformation, "Error al Eliminar")
            End If
        End If


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        BuscarPorListadoToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Every key except Enter is discarded, so a value can only be picked from the list. Enter
    ''' moves focus to the product type combo.
    ''' </summary>
    Private Sub cmbiva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbiva.KeyPress

        Select Case e.KeyChar
            Case vbCr
            Case Else
                e.KeyChar = ""
        End Select

        If e.KeyChar = vbCr Then
            cmbtipoA.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Same list-only filter as the tax combo; Enter moves focus to txtagotado.
    ''' </summary>
    Private Sub cmbuni_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbuni.KeyPress

        Select Case e.KeyChar
            Case vbCr
            Case Else
                e.KeyChar = ""
        End Select

        If e.KeyChar = vbCr Then
            txtagotado.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Only digits, backspace and Enter are accepted, so the value is always a whole number. Enter
    ''' moves on to the invoice cost.
    ''' </summary>
    Private Sub txtagotado_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtagotado.KeyPress

        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr
            Case Else
                e.KeyChar = ""
        End Select

        If e.KeyChar = vbCr Then
            txtcostfact.Focus()
        End If

    End Sub

    Private Sub txtexistencia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtexistencia.KeyPress

        ' For unit "UNI" the quantity must be whole, so only digits are accepted. For any other
        ' unit, a typed "." or "," is passed through Cambiadecimales, and a decimal separator is
        ' then allowed.
        If cmbuni.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0" To "9", vbBack, vbCr
                Case Else
                    e.KeyChar = ""
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case "0" To "9", vbBack, vbCr
                Case ",", "."
                Case Else
                    e.KeyChar = ""
            End Select
        End If

        If e.KeyChar = vbCr Then
            txtdeposito1.Focus()
        End If

    End Sub

    Private Sub txtdeposito1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdeposito1.KeyPress
        ' And binds tighter than Or, so this drops either separator only when the unit is "UNI".
        ' The code below then converts and accepts separators for the other units.
        If cmbuni.Text = "UNI" And e.KeyChar = "." Or cmbuni.Text = "UNI" And e.KeyChar = "," Then e.KeyChar = ""
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr
            Case ",", "."
            Case Else
                e.KeyChar = ""
        End Select

        If e.KeyChar = vbCr Then
            txtdeposito2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same filter as the first warehouse field; Enter moves to the third warehouse field.
    ''' </summary>
    Private Sub txtdeposito2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdeposito2.KeyPress
        If cmbuni.Text = "UNI" And e.KeyChar = "." Or cmbuni.Text = "UNI" And e.KeyChar = "," Then e.KeyChar = ""
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr
            Case ",", "."
            Case Else
                e.KeyChar = ""
        End Select

        If e.KeyChar = vbCr Then
            txtdeposito3.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Last field in the Enter chain, so it applies the filter but does not move focus.
    ''' </summary>
    Private Sub txtdeposito3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdeposito3.KeyPress
        If cmbuni.Text = "UNI" And e.KeyChar = "." Or cmbuni.Text = "UNI" And e.KeyChar = "," Then e.KeyChar = ""
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr
            Case ",", "."
            Case Else
                e.KeyChar = ""
        End Select

    End Sub

    ''' <summary>
    ''' Applies the theme color, labels the cost and price formulas with the tax name and currency,
    ''' and fills the combos. In create mode it also resets the fields to defaults.
    ''' </summary>
    Private Sub invent_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Panel2.BackColor = MyColorDordaBex
        Label96.BackColor = MyColorDordaBex
        Label59.BackColor = MyColorDordaBex : Label7.BackColor = MyColorDordaBex
        Label61.BackColor = MyColorDordaBex
        Label113.BackColor = MyColorDordaBex : Label112.BackColor = MyColorDordaBex
        Label56.BackColor = MyColorDordaBex : Label51.BackColor = MyColorDordaBex
        txtcode.BackColor = MyColorDordaBex
        Label6.BackColor = MyColorDordaBex

        Label12.Text = IVApais.ToString
        Label55.Text = "Total " & Mone.ToString

        Label12.Text = IVApais.ToString
        Label55.Text = "Total " & Mone.ToString

        Label13.Text = "Formuala P. Costo: Costo Factura + Costos Directos + Otros Costos =  Costo Full"
        ' The sale-price formula text and the price label change depending on whether yesIva says
        ' prices include tax.
        If yesIva = True Then
            Label35.Text = "Formula P. Venta: Costo Full + Ganancia +  " & IVApais.ToString & " = Precio de Venta"
            lblpciva.Text = IVApais.ToString & " Incluido en Precio"
        Else
            Label35.Text = "Formula P. Venta: Costo Full + Ganancia = Precio de Venta"
            lblpciva.Text = IVApais.ToString & " No Incluido en Precio"
        End If
        lblenfact.Text = Mone.ToString
        Label2.Text = Mone.ToString
        Label39.Text = "Costo Inicial " & Mone.ToString
        Label36.Text = "Total " & Mone.ToString
        Label42.Text = "Promedio " & Mone.ToString
        Label45.Text = "Total Costos de Salidas " & Mone.ToString
        Label65.Text = "Costo Ponderado de Producto " & Mone.ToString

        ListarTodas()

        ' A value of 1 in lblcrearaqui puts the form straight into new-product mode, with default
        ' unit, type and currency, and no image.
        If lblcrearaqui.Text = 1 Then
            cmbuni.Text = "UNI"
            cmbtipoA.Text = DevTipoProdSTR(0)
            cmbmonedappal.Text = DevMonedaPVPSTR(0)
            pbpicture.Image = Nothing
            llamalistaSTR()
            TabControl1.SelectTab(0)
            txtdescribe.Focus()

        End If
        CalcularVmonedas()
        Me.Location = New Point(10, 10)
        ' The currency-equivalence menu item is only shown when prices may be set in another
        ' currency.
        If PvpEnOtraMOneda = True Then mnucequivale.Visible = True

    End Sub

    ''' <summary>
    ''' Non-contributors get only EXENTO. Contributors always get IVA1 and EXENTO, and get IVA2 or
    ''' IVA3 only when that rate is above zero.
    ''' </summary>
    Private Sub ListarTodas()
        cmbiva.Items.Clear()
        If IsContribuyente = False Then
            cmbiva.Items.Add("EXENTO")
        Else
            cmbiva.Text = "IVA1"
            cmbiva.Items.Add("IVA1")
            If Iva2 > 0 Then cmbiva.Items.Add("IVA2")
            If Iva3 > 0 Then cmbiva.Items.Add("IVA3")
            cmbiva.Items.Add("EXENTO")
        End If
        llenarceldasIva()

        cmbuni.Items.Clear()
        cmbuni.Items.Add("UNI")
        cmbuni.Items.Add("GAL")
        cmbuni.Items.Add("GR")
        cmbuni.Items.Add("KG")
        cmbuni.Items.Add("LIT")
        cmbuni.Items.Add("ML")
        cmbuni.Items.Add("MTS")


        cmbimpresion.Items.Clear()
        cmbimpresion.Items.Add("Impresora A")
        cmbimpresion.Items.Add("Impresora B")
        cmbimpresion.Items.Add("Impresora C")
        cmbimpresion.Items.Add("Impresora D")
        cmbimpresion.Items.Add("Impresora E")
        cmbimpresion.Items.Add("Sin Impresión")

        cmbtipoA.Items.Clear()
        cmbtipoA.Items.Add("Producto")
        cmbtipoA.Items.Add("Compuesto")
        cmbtipoA.Items.Add("Materia Prima")
        cmbtipoA.Items.Add("Contorno")

        cmbacc.Items.Clear()
        cmbacc.Items.Add("Sin Contorno")
        cmbacc.Items.Add("Escoger en Mesa")
        cmbacc.Items.Add("Contorno Fijo")

        cmbacc1.Items.Clear()
        cmbacc1.Items.Add("Sin Contorno")
        cmbacc1.Items.Add("Escoger en Mesa")
        cmbacc1.Items.Add("Contorno Fijo")
        cmbacc2.Items.Clear()
        cmbacc2.Items.Add("Sin Contorno")
        cmbacc2.Items.Add("Escoger en Mesa")
        cmbacc2.Items.Add("Contorno Fijo")


        ' The items are added in index order 0 to 2, so a list position equals the code returned
        ' by DevMonedaPVPINT.
        cmbmonedappal.Items.Clear()
        cmbmonedappal.Items.Add(DevMonedaPVPSTR(0))
        cmbmonedappal.Items.Add(DevMonedaPVPSTR(1))
        cmbmonedappal.Items.Add(DevMonedaPVPSTR(2))


    End Sub

    ''' <summary>
    ''' Keeps whatever each combo already shows and fills only the blank ones with a default. The
    ''' tax default depends on IsContribuyente.
    ''' </summary>
    Private Sub llamalistaSTR()

        cmbiva.Text = cmbiva.Text
        If cmbiva.Text = "" Then
            If IsContribuyente = False Then
                cmbiva.Text = "EXENTO"
            Else
                cmbiva.Text = "IVA1"
            End If
        End If

        cmbuni.Text = cmbuni.Text
        If cmbuni.Text = "" Then cmbuni.Text = "UNI"

        cmbimpresion.Text = cmbimpresion.Text
        If cmbimpresion.Text = "" Then cmbimpresion.Text = "Sin Impresión"

        cmbtipoA.Text = cmbtipoA.Text
        If cmbtipoA.Text = "" Then cmbtipoA.Text = "Producto"

        cmbmonedappal.Text = cmbmonedappal.Text
        If cmbmonedappal.Text = "" Then cmbmonedappal.Text = DevMonedaPVPSTR(0)

    End Sub

    ''' <summary>
    ''' Any code other than 1 or 2, including negative or out-of-range values, maps to the main
    ''' currency A.
    ''' </summary>
    Friend Function DevMonedaPVPSTR(cipo As Integer) As String
        If cipo = 1 Then
            Return "Precio venta en Moneda B (Secundaria)"
        ElseIf cipo = 2 Then
            Return "Precio venta en Moneda C (Terciaria)"
        Else
            Return "Precio venta en Moneda A (Principal)"
        End If
    End Function

    ''' <summary>
    ''' Inverse of DevMonedaPVPSTR. Any text that is not exactly the B or C label returns 0, so
    ''' DevMonedaPVPINT(DevMonedaPVPSTR(5)) is 0.
    ''' </summary>
    Friend Function DevMonedaPVPINT(cipo As String) As Integer
        If cipo = "Precio venta en Moneda B (Secundaria)" Then
            Return 1
        ElseIf cipo = "Precio venta en Moneda C (Terciaria)" Then
            Return 2
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Returns False without reading anything when the code is empty. Otherwise it reads the
    ''' tab-separated history file for the code, plus the optional year suffix, into dbtemp and
    ''' opens a print preview of it. Any error is shown and returns False.
    ''' </summary>
    Friend Function Hist_comprasOpen(elcode As String, Optional año As String = "") As Boolean
        If elcode = vbNullString Then Exit Function
        Dim LeerCds As Integer, Buffer As New StringBuilder, Campos() As String

        Try
            ' dbtemp is rebuilt from scratch on every call with nine columns. Only the first eight
            ' are filled from each line.
            dbtemp.Rows.Clear()
            dbtemp.Columns.Clear()
            dbtemp.Columns.Add(0, "A")
            dbtemp.Columns.Add(1, "A")
            dbtemp.Columns.Add(2, "A")
            dbtemp.Columns.Add(3, "A")
            dbtemp.Columns.Add(4, "A")
            dbtemp.Columns.Add(5, "A")
            dbtemp.Columns.Add(6, "A")
            dbtemp.Columns.Add(7, "A")
            dbtemp.Columns.Add(8, "A")
            LeerCds = 1
            FileOpen(LeerCds, RGlobaL & Empfolder & "Data\inh\" & elcode & año & ".d3x", OpenMode.Input)
            Do While Not EOF(1)
                ReDim Campos(6)
                Buffer.Append(LineInput(1))
                ' Three tabs are appended so that short lines still reach index 7. For example, a
                ' line with five fields splits into eight elements, the last three empty.
                Campos = Split(Buffer.ToString & vbTab & vbTab & vbTab, vbTab)
                dbtemp.Rows.Add(Campos(0), Campos(1), Campos(2), Campos(3), Campos(4), Campos(5), Campos(6), Campos(7))
                Buffer.Length = 0
            Loop

            ItemsImpresos = 0
            ' maximoTotal is set to the last row index, and ItemsImpresos is reset, before the
            ' preview starts. This gives the page handler a fresh count each time.
            maximoTotal = dbtemp.Rows.Count - 1
            ImprimirAqui(0)
            Return True

        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        Finally
            ' File number 1 is the same handle opened through LeerCds, so it is closed whether
            ' reading succeeded or failed.
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Builds a fresh print document for each call and shows it in a modal preview. A casol of 0
    ''' (Nothing for Short) uses ImprimeOtro, and any other value uses ImprimeUno.
    ''' </summary>
    Public Sub ImprimirAqui(casol As Short)

        Try


            Dim Pdato As New Printing.PrintDocument
            Dim pagina As New Printing.PageSettings
            Dim vista As New PrintPreviewDialog

            Pdato.DefaultPageSettings = pagina
            ' page1 is reset to 1 before the preview, so page numbering restarts for each
            ' document.
            page1 = 1
            If casol = Nothing Then
                AddHandler Pdato.PrintPage, AddressOf Me.ImprimeOtro

            Else
                AddHandler Pdato.PrintPage, AddressOf Me.ImprimeUno

            End If
            vista.Document = Pdato
            vista.ShowDialog()
            ' The preview and document are disposed only after the modal dialog closes, so the
            ' page handlers are finished by then.
            vista.Dispose()
            Pdato.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub


End Class
