' Moves the products listed in the dbtrl grid to another branch, saves and reloads grid rows as
' tab-separated .dat files, and runs the self-consumption (autoconsumo) entry screen.
' prepararAuto2 checks the branch link, or switches to manual mode after a password, and then
' verifies stock for every pending row. Only then does it write each row to the branch, deduct it
' from its local origin and log it. The fore color of column 0 is the shared state: green rows are
' done and skipped on later runs, and red rows have failed. On the autoconsumo side,
' Btnagrega_Click validates and adds a line, locks the header controls through AutoprotecC,
' autosaves with Guardarhere and resets the entry fields with localClear.
Imports System.Data.SqlClient
Imports System.Text
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports MySql.Data.MySqlClient

Partial Public Class Traslados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when every non-green row was moved. It returns False if the user declines
    ''' manual mode, the password check fails, the pre-check finds a short row or any row fails
    ''' during transfer. nx2 and nx3 are copied into Suc_localHost and Suc_Global first because
    ''' VerificarSucursal is passed those modMaster values.
    ''' </summary>
    Public Function prepararAuto2() As Boolean
        Suc_localHost.Length = 0 : Suc_localHost.Append(nx2.Text.ToUpper) : Suc_Global.Length = 0 : Suc_Global.Append(Trim(nx3.Text.ToLower))
        Dim Adv As Boolean = False
        Dim sms As String = Module1.VerificarSucursal(modMaster.Suc_localHost.ToString, modMaster.User_root, modMaster.Password_root, modMaster.Suc_Global.ToString)
        ' A Nothing reply is treated as no connection; choosing manual mode sets Adv, which later
        ' skips every call to the branch.
        If sms = Nothing Then
            MsgBox("¡No hay comunicación con la Sucursal!", vbExclamation, "Sucursal  - Sin Conexión")
            Dim pp As Short = MsgBox("¿Desea realizar un traslado a Sucursal (" & Val(n1.Text) & ") Sin conección (Forma Manual)?", vbQuestion + vbYesNo, "Traslado Manual")
            ' MsgBox returns 7 (vbNo) when the user declines, so nothing has been changed yet.
            If pp = 7 Then
                Return False
            Else
                MsgBox("¡Para confirmar esta operación debe agregar su contraseña!" & vbNewLine & "¡Los productos saldran del inventario, y deberá darle entrada manualmente en la Sucursal!", vbInformation, "Traslado Manual")
                ' HRespA is cleared before Seguro so that only a True set during this password
                ' prompt lets the transfer continue.
                HRespA = False : Seguro(65, "") : If HRespA = False Then Return False
                Adv = True
            End If
        End If

        ' First pass checks every row not yet moved against its origin before anything is written;
        ' one short row aborts the whole transfer with no changes.
        Dim Stoka As New stock() : Dim conteN As Integer = 0
        Dim cc1 As Integer, rr As Integer, deposit As String
        For rr = 0 To dbtrl.Rows.Count - 1
            If dbtrl.Item(0, rr).Style.ForeColor = Color.Green Then Continue For
            ' Origin text in column 4 maps to D1, D2 or D3; any other text means local stock, EX.
            deposit = "EX" : If dbtrl.Item(4, rr).Value = "Deposito 1" Then : deposit = "D1" : ElseIf dbtrl.Item(4, rr).Value = "Deposito 2" Then : deposit = "D2" : ElseIf dbtrl.Item(4, rr).Value = "Deposito 3" Then : deposit = "D3" : Else : deposit = "EX" : End If
            ' Column 16 equal to 1 routes the row to the combo check. Any result other than 1
            ' counts as a short row.
            If Val(dbtrl.Item(16, rr).Value) = 1 Then cc1 = Stoka.Get_ExisteCombos(dbtrl.Item(0, rr).Value, dbtrl.Item(6, rr).Value, deposit) Else cc1 = Stoka.Get_ExisteProducts(dbtrl.Item(0, rr).Value, dbtrl.Item(6, rr).Value, deposit)
            If cc1 <> 1 Then
                conteN = conteN + 1 : dbtrl.Item(0, rr).Style.ForeColor = Color.Red
            End If
        Next
        If conteN > 0 Then
            MsgBox("¡Se detectaron algunas existencias incorrectas en el inventario mientras se realizaba la comprobación inicial!", vbExclamation, "No se realizó ningún Cambio") : Return False
        End If
        ' rr is the grid row index and cc1 is reused as the loop counter; both start at 0 and rise
        ' by one each pass, so they stay equal.
        rr = 0
        For cc1 = 0 To dbtrl.Rows.Count - 1
            If dbtrl.Item(0, rr).Style.ForeColor <> Color.Green Then
                Dim dd As Integer, dol As Boolean = False
                ' Online mode clears lbltrass1, asks the branch through EntornoSucursalPrepara
                ' with option 5 and reads the label after a one-second pause. Only the value 1
                ' lets the row go ahead; otherwise it turns red.
                If Adv = False Then
                    lbltrass1.Text = 0
                    modMaster.EntornoSucursalPrepara(5, dbtrl.Item(0, rr).Value, "", Val(n1.Text), False)
                    System.Threading.Thread.Sleep(1000)
                    If Val(lbltrass1.Text) = 1 Then dol = True
                Else
                    dol = True
                End If
                If dol = True Then
                    If Adv = False Then
                        ' The branch-side write always uses "EX" as its location and carries the
                        ' transfer number from txtnro.
                        If Val(dbtrl.Item(16, rr).Value) = 1 Then dd = Stoka.Set_TRasladosESuc_Combos(dbtrl.Item(0, rr).Value, dbtrl.Item(6, rr).Value, dbtrl.Item(3, rr).Value, "EX", dbtrl.Item(2, rr).Value, dbtrl.Item(7, rr).Value, txtnro.Text) Else dd = Stoka.Set_TRasladosESuc(dbtrl.Item(0, rr).Value, dbtrl.Item(6, rr).Value, dbtrl.Item(3, rr).Value, "EX", dbtrl.Item(2, rr).Value, dbtrl.Item(7, rr).Value, txtnro.Text)
                    Else
                        ' Manual mode skips the branch write and treats it as successful, so only
                        ' the local deduction happens.
                        dd = 1
                    End If
                    If dd = 1 Then
                        Dim xq As String = "EX"
                        If dbtrl.Item(4, rr).Value = "Deposito 1" Then : xq = "D1" : ElseIf dbtrl.Item(4, rr).Value = "Deposito 2" Then : xq = "D2" : ElseIf dbtrl.Item(4, rr).Value = "Deposito 3" Then : xq = "D3" : Else : xq = "EX" : End If
                        Dim dd2 As Short
                        ' The local origin is deducted only after the branch-side step returns 1,
                        ' using the same origin mapping as the pre-check.
                        If Val(dbtrl.Item(16, rr).Value) = 1 Then dd2 = Stoka.Set_TRasladosE_Combos(dbtrl.Item(0, rr).Value, dbtrl.Item(6, rr).Value, xq) Else dd2 = Stoka.Set_TRasladosE(dbtrl.Item(0, rr).Value, dbtrl.Item(6, rr).Value, xq)
                        ' On success the row turns green so a rerun skips it. A history entry and
                        ' an inventory movement of type 2 are then recorded with the cash date and
                        ' time from main.
                        If dd2 = 1 Then
                            dbtrl.Item(0, rr).Style.ForeColor = Color.Green
                            modMaster.Hist_comprasSave(main.lblfecaja.Text, "", "Traslado a Sucursal ", 0, 0, dbtrl.Item(6, rr).Value, dbtrl.Item(2, rr).Value, dbtrl.Item(0, rr).Value)
                            modMaster.Modifica_inventarioTodos(main.lblfecaja.Text, 2, dbtrl.Item(0, rr).Value, dbtrl.Item(1, rr).Value, dbtrl.Item(6, rr).Value, dbtrl.Item(7, rr).Value, dbtrl.Item(2, rr).Value, main.lblfecaja.Text, main.lblhora.Text, "Traslado a Sucursal", modMaster.UserOnline, modMaster.YoSoy, False)
                        Else
                            conteN = conteN + 1 : dbtrl.Item(0, rr).Style.ForeColor = Color.Red
                        End If
                    Else
                        conteN = conteN + 1 : dbtrl.Item(0, rr).Style.ForeColor = Color.Red
                    End If
                Else
                    conteN = conteN + 1 : dbtrl.Item(0, rr).Style.ForeColor = Color.Red
                End If
            End If
            rr = rr + 1
        Next

        ' Failed rows are copied to db4 using their first 11 columns, totals are recalculated with
        ' suma_traslado and the function returns False.
        If conteN > 0 Then
            db4.Rows.Clear() : Dim aa As Integer
            For aa = 0 To dbtrl.Rows.Count - 1
                If dbtrl.Item(0, aa).Style.ForeColor = Color.Red Then
                    db4.Rows.Add(dbtrl.Item(0, aa).Value, dbtrl.Item(1, aa).Value, dbtrl.Item(2, aa).Value, dbtrl.Item(3, aa).Value, dbtrl.Item(4, aa).Value, dbtrl.Item(5, aa).Value, dbtrl.Item(6, aa).Value, dbtrl.Item(7, aa).Value, dbtrl.Item(8, aa).Value, dbtrl.Item(9, aa).Value, dbtrl.Item(10, aa).Value)
                End If
            Next
            MsgBox("¡No se pudieron Trasladar (" & conteN & ") Productos por Errores en traslado", vbExclamation + vbOKOnly, "Errores al trasladar") : suma_traslado() : Return False
        Else
            Return True
        End If
    End Function
#Region "Grids Importar Nuevos"
    ''' <summary>
    ''' Writes one line per grid row, with every cell followed by a tab, so each line ends in a tab.
    ''' It uses file number 1, like both loaders below, and returns False after closing the file on
    ''' any exception.
    ''' </summary>
    Friend Function GuardarTodo(ByVal subji As Object, ByVal nfile As String) As Boolean
        Dim sq As DataGridView = DirectCast(subji, DataGridView)
        Dim kk As Integer, rill As Integer, somet As New StringBuilder
        Try
            FileOpen(1, nfile, OpenMode.Output)
            For rill = 0 To sq.Rows.Count - 1
                somet.Length = 0 : For kk = 0 To sq.Columns.Count - 1
                    somet.Append(sq.Item(kk, rill).Value & vbTab) : Next : PrintLine(1, somet.ToString)
            Next
            FileClose(1) : Return True
        Catch ex As Exception : FileClose(1) : Return False : End Try
    End Function
    ''' <summary>
    ''' Loads Tr&lt;nfile&gt;.dat from the Cuentas folder into dbtrl, replacing its rows.
    ''' </summary>
    Public Function AbrirTrasl(ByVal nfile As String) As Boolean
        Dim BufFile As String = (RGlobaL & Empfolder & "Cuentas\Tr" & nfile & ".dat") : Dim liner As New StringBuilder : Dim lineArr() As String
        Try
            dbtrl.Rows.Clear() : FileOpen(1, BufFile, OpenMode.Input)
            While (Not EOF(1))
                ' Eleven padding fields ("0" and then ten blanks) are appended before splitting,
                ' so a line needs at least 10 fields to reach index 20. For example, a 10-field
                ' line gets "0" at index 10, which Val turns into the number 0.
                liner.Append(LineInput(1)) : lineArr = Split(liner.ToString() & vbTab & 0 & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "", vbTab)
                dbtrl.Rows.Add(lineArr(0), lineArr(1), lineArr(2), lineArr(3), lineArr(4), lineArr(5), lineArr(6), lineArr(7), lineArr(8), lineArr(9), Val(lineArr(10)), lineArr(11), lineArr(12), lineArr(13), lineArr(14), lineArr(15), lineArr(16), lineArr(17), lineArr(18), lineArr(19), lineArr(20))
                ' Buffers are reset for each line; the next Split replaces lineArr anyway.
                liner.Length = 0 : lineArr = New String(21) {} : End While
            Return True
        Catch ex As Exception : MsgBox(ex.ToString) : FileClose(1) : Return False
        Finally : FileClose(1) : End Try
    End Function
    ''' <summary>
    ''' Same scheme as AbrirTrasl for Ar&lt;nfile&gt;.dat into dbajuste: 20 columns with the number
    ''' at index 9, so lines need at least 9 fields. Errors return False without a message, and file
    ''' 1 is closed in both Catch and Finally.
    ''' </summary>
    Public Function AbrirAutos(ByVal nfile As String) As Boolean
        Dim BufFile As String = (RGlobaL & Empfolder & "Cuentas\Ar" & nfile & ".dat") : Dim liner As New StringBuilder : Dim lineArr() As String
        Try
            dbajuste.Rows.Clear() : FileOpen(1, BufFile, OpenMode.Input)
            While (Not EOF(1))
                liner.Append(LineInput(1)) : lineArr = Split(liner.ToString() & vbTab & 0 & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "", vbTab)
                dbajuste.Rows.Add(lineArr(0), lineArr(1), lineArr(2), lineArr(3), lineArr(4), lineArr(5), lineArr(6), lineArr(7), lineArr(8), Val(lineArr(9)), lineArr(10), lineArr(11), lineArr(12), lineArr(13), lineArr(14), lineArr(15), lineArr(16), lineArr(17), lineArr(18), lineArr(19))
                liner.Length = 0 : lineArr = New String(20) {} : End While
            Return True
        Catch ex As Exception : FileClose(1) : Return False
        Finally : FileClose(1) : End Try
    End Function
#End Region
#Region "Modulo de Autoconsumo"
    ''' <summary>
    ''' Enables or disables all autoconsumo header controls at once. Btnagrega_Click passes False
    ''' and then re-enables only grp1 and the action buttons.
    ''' </summary>
    Private Sub AutoprotecC(ByVal truep As Boolean)
        txt1.Enabled = truep : txt2.Enabled = truep : cmbmotivo.Enabled = truep : cmborigenA.Enabled = truep : grp1.Enabled = truep : cmdproceder.Enabled = truep : cmdcancel.Enabled = truep : CheckBox1.Enabled = truep : cmdsaves.Enabled = truep
    End Sub
#Region "Asientos Permanentes"
    Private Sub LimpiarAutoconsumo()
        txt1.Text = Nothing : txt2.Text = Nothing : cmbmotivo.Text = Nothing : cmborigenA.Text = Nothing : TextBox3.Text = Nothing : lblnu1.Text = Nothing : TextBox2.Text = Nothing
        ' The reset text is the exact value Btnagrega_Click treats as "no origin selected".
        lblorigen.Text = "¡No se ha Seleccionado origen!" : dbajuste.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Loads the autosave through Abrirhere only when MAGByOwn&lt;otp&gt;.dat exists; Killguardado
    ''' deletes that same file.
    ''' </summary>
    Private Function abrirAutoguardado(ByVal otp As String) As Boolean
        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Cuentas\" & "MAGByOwn" & otp & ".dat") = True Then
            Return Abrirhere(otp)
        Else : Return False : End If
    End Function
    Private Sub Killguardado(ByVal otp As String)
        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Cuentas\MAGByOwn" & otp & ".dat") = True Then My.Computer.FileSystem.DeleteFile(RGlobaL & Empfolder & "Cuentas\MAGByOwn" & otp & ".dat")
    End Sub
#End Region
    Private Sub Btnagrega_Click(sender As Object, e As EventArgs) Handles btnagrega.Click
        ' A disabled cmdproceder blocks adding lines. The origin, the responsible person and the
        ' reason are required, and the scanned code in t1 must match lblcodigo1 ignoring case.
        If cmdproceder.Enabled = False Then : Exit Sub : End If
        If lblorigen.Text = "¡No se ha Seleccionado origen!" Or lblorigen.Text = Nothing Then MsgBox("¡Debe seleccionar el origen de los productos", vbExclamation, "Autoconsumo") : Exit Sub

        If txt1.Text = "" Then MsgBox("¡Debe haber un responsable para esta acción!", vbExclamation, "Autoconsumo") : txt1.Focus() : Exit Sub
        If cmbmotivo.Text = "" Then MsgBox("¡Debe especificar el motivo!", vbExclamation, "Autoconsumo") : cmbmotivo.Focus() : Exit Sub
        If t1.Text = "" Then Exit Sub
        If lblcodigo1.Text = "" Then Exit Sub
        If t1.Text.ToUpper <> lblcodigo1.Text.ToUpper Then MsgBox("¡Codigo Incorrecto!", vbExclamation, "Codigo Incorrecto") : Exit Sub

        ' Non-numeric, zero or negative quantities are reset to 0 and refused.
        If IsNumeric(txtcant.Text) = False Then txtcant.Text = 0 : txtcant.Focus() : Exit Sub
        ' txtcant.Text is compared to 0 through implicit numeric conversion, which IsNumeric on
        ' the line before makes possible.
        If txtcant.Text <= 0 Then txtcant.Text = 0 : txtcant.Focus() : Exit Sub
        Dim costo As Double
        ' A txttip of 1 marks a combo: stock is checked with Get_ExisteCombos and costo stays 0.
        ' Otherwise costo holds the amount available at the origin from t6 to t9. For example,
        ' origin Deposito 2 with t8 = 5 refuses a quantity of 6.
        If Val(txttip.Text) = 1 Then
            Dim deposit As String = "EX" : If lblorigen.Text = "Deposito 1" Then : deposit = "D1" : ElseIf lblorigen.Text = "Deposito 2" Then : deposit = "D2" : ElseIf lblorigen.Text = "Deposito 3" Then : deposit = "D3" : Else : deposit = "EX" : End If
            Dim Stoka As New stock() : Dim cc1 As Integer = Stoka.Get_ExisteCombos(lblcodigo1.Text, txtcant.Text, deposit)
            If cc1 <> 1 Then MsgBox("¡No existe suficiente existencia para Ajustar en Compuestos en (" & lblorigen.Text & ") para cubrir este autoconsumo!", vbCritical, "Existencia Insuficiente") : txtcant.Focus() : Exit Sub
        Else
            If lblorigen.Text = "Existencia Local" Then : costo = t6.Text
            ElseIf lblorigen.Text = "Deposito 1" Then : costo = t7.Text
            ElseIf lblorigen.Text = "Deposito 2" Then : costo = t8.Text
            ElseIf lblorigen.Text = "Deposito 3" Then : costo = t9.Text : End If
            If txtcant.Text > costo Then MsgBox("¡No existe suficiente existencia en (" & lblorigen.Text & ") para cubrir este autoconsumo!", vbCritical, "Existencia Insuficiente") : txtcant.Focus() : Exit Sub
        End If

        ' A code already in dbajuste is refused, so each product appears at most once.
        If comprobarCodigO(t1.Text, dbajuste) = True Then MsgBox("¡Ya existe este codigo en el listado!", vbCritical, "Autoconsumo") : Exit Sub
        ' After adding the line and its totals, the header is locked so every line shares one
        ' origin and responsible person, and the list is autosaved under YoSoy.
        ADDFila("Ajuste", txtcant.Text, costo) : suma_autoconsumo() : Grid_Autoscrolling(dbajuste)
        If dbajuste.Rows.Count > 0 Then : AutoprotecC(False) : grp1.Enabled = True : cmdproceder.Enabled = True : cmdcancel.Enabled = True : cmdsaves.Enabled = True : End If
        Guardarhere(YoSoy) : localClear(0) : t1.Focus()
    End Sub
    ''' <summary>
    ''' A dila of 0 clears the autoconsumo entry fields (t1–t9, txtcant); any other value clears the
    ''' te1–te9 and txtc1 set. The lot labels are cleared in both cases.
    ''' </summary>
    Public Sub localClear(ByVal dila As Short)
        If dila = 0 Then
            txtcant.Clear() : t1.Clear() : t2.Clear() : t3.Text = 0 : t4.Clear() : t5.Text = 0 : t6.Text = 0 : t7.Text = 0 : t8.Text = 0 : t9.Text = 0 : txttip.Text = "" : lblcodigo1.Text = Nothing
        Else
            txtc1.Clear() : te1.Clear() : te2.Clear() : te3.Text = 0 : te4.Clear() : te5.Text = 0 : te6.Text = 0 : te7.Text = 0 : te8.Text = 0 : te9.Text = 0 : txttip1.Text = "" : lblcodigo.Text = Nothing
        End If : lblnlote.Text = "" : lblfechalote.Text = "" : lbllATALLA.Text = "" : lblelcolor.Text = "" : lbltotallote.Text = 0 : lbltotaltyc.Text = 0
    End Sub
#End Region
End Class
