''' <summary>
''' Manages discount coupons stored in the promoting table. A grid lists the coupons, filtered by
''' whether the working date in main.lblfecaja falls inside each coupon's date range, and a detail
''' tab edits one coupon at a time. Choosing a grid row calls FindPromoting, which fills the detail
''' controls, keeps the record id in lblidpro and shows the JPEG named after that id. New and Edit
''' unlock the fields and set ihace; Save then inserts or updates through EjecutarPromoting,
''' rebuilds the coupon image with CrearImageCode and refreshes the list, and while btnsave is
''' enabled most other handlers refuse to act.
''' </summary>
Public Class CuponOferta
    ''' <summary>
    ''' Save mode: 0 makes btnsave insert a new coupon, 1 makes it update the coupon whose id is in
    ''' lblidpro. New sets 0 and Edit sets 1.
    ''' </summary>
    Dim ihace As Integer = 0
    ''' <summary>
    ''' Close followed by Dispose releases the form; the Exit button routes here through
    ''' PerformClick, so both exits behave the same.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Scales the image generated from textcode to fit an ancho by alto white canvas, writes
    ''' textmsg in blue at the top and saves the result as JPEG at UBICACIONsAVED. Returns True on
    ''' success; on a drawing or save error it shows the message and returns False. The source
    ''' bitmap, canvas and Graphics are disposed in Finally in both cases.
    ''' </summary>
    Friend Function CrearImageCode(ByVal ancho As Integer, ByVal alto As Integer, ByVal UBICACIONsAVED As String, ByVal textcode As String, ByVal textmsg As String) As Boolean
        Dim g As Code128_CharacterSetB = New Code128_CharacterSetB()
        Dim b As Bitmap = New Bitmap(g.Generate(textcode))
        Dim nWidth As Integer
        Dim nHeight As Integer
        Dim newBmp As Bitmap
        nWidth = ancho
        nHeight = alto
        newBmp = New Bitmap(nWidth, nHeight)
        Dim Graphic As Graphics = Graphics.FromImage(newBmp)
        Try
            Dim X As Integer
            Dim Y As Integer
            Dim newWidth As Integer
            Dim newHeight As Integer
            ' The generated image keeps its aspect ratio: a wide one is fitted to the full width
            ' and centred vertically, a tall one to the full height and centred horizontally.
            ' Example with a 250 by 250 canvas and a 200 by 40 source: newHeight = 250*40/200 = 50
            ' and Y = 125 - 25 = 100, so it is drawn at (0,100), sized 250 by 50.
            If b.Width > b.Height Then
                newHeight = nWidth * b.Height / b.Width
                newWidth = nWidth
                Y = nHeight / 2 - newHeight / 2
                X = 0
            Else
                newWidth = nHeight * b.Width / b.Height
                newHeight = nHeight
                X = nWidth / 2 - newWidth / 2
                Y = 0
            End If
            Graphic.InterpolationMode = _
            Drawing2D.InterpolationMode.HighQualityBicubic
            Graphic.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            Graphic.Clear(Color.White)
            Graphic.DrawImage(b, New Rectangle(X, Y, newWidth, newHeight), New Rectangle(0, 0, b.Width, _
                                                                                         b.Height), GraphicsUnit.Pixel)
            Dim f As System.Drawing.StringFormat
            f = New System.Drawing.StringFormat(StringFormatFlags.NoClip)
            f.Alignment = System.Drawing.StringAlignment.Center
            Using extraFont As New Font("Arial", 14)
                Using PointBrush As New SolidBrush(Color.Blue)

                    ' The caption box is fixed at 10,10 and is 40 pixels high, so it sits in the
                    ' top band; in the example above the image starts at Y = 100 and the two do
                    ' not overlap.
                    Dim rect As New Rectangle(10, 10, newWidth - 10, (40))
                    Graphic.DrawString(textmsg, extraFont, PointBrush, rect, f)
                End Using
            End Using

            newBmp.Save(UBICACIONsAVED, System.Drawing.Imaging.ImageFormat.Jpeg)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        Finally
            b.Dispose()
            Graphic.Dispose()
            newBmp.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' True makes the name, code and discount boxes read-only, and False makes them editable.
    ''' </summary>
    Public Sub Llock(ByVal ick As Boolean)
        txtnamepr.ReadOnly = ick
        txtcodig.ReadOnly = ick
        txtvaldesc.ReadOnly = ick
        If ick = False Then ick = True
        date1.Enabled = ick
        date2.Enabled = ick
        rbmultiple.Enabled = ick
    End Sub
    ''' <summary>
    ''' Resets the detail tab to an empty coupon. Both dates take the working date from
    ''' main.lblfecaja, lblidpro becomes 0 (which Edit and Delete treat as no coupon loaded) and the
    ''' image is dropped.
    ''' </summary>
    Public Sub Lclear()
        txtnamepr.Text = ""
        txtcodig.Text = ""
        date1.Value = main.lblfecaja.Text
        date2.Value = main.lblfecaja.Text
        txtvaldesc.Text = 0
        rbmultiple.Checked = True
        lblalcance.Text = 0
        lblaplica.Text = ""
        lblidpro.Text = 0
        lblenbs.Text = 0
        pbcupon.Image = Nothing
    End Sub
    ''' <summary>
    ''' Ignored while an edit is already open. It unlocks and clears the fields and sets ihace to 0,
    ''' so the next Save inserts.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnuevo.Click
        If btnsave.Enabled = True Then Exit Sub
        Llock(False)
        Lclear()
        ihace = 0
        btnnuevo.Enabled = False
        btnsave.Enabled = True
        btncancel.Enabled = True
        txtnamepr.Focus()

    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        ' Edit needs a loaded coupon, so a zero id means there is nothing to edit; ihace = 1 makes
        ' Save run the update.
        If btnsave.Enabled = True Then Exit Sub
        If Val(lblidpro.Text) = 0 Then Exit Sub
        Llock(False)
        btnnuevo.Enabled = False
        btnedit.Enabled = False
        btnsave.Enabled = True
        btncancel.Enabled = True
        txtnamepr.Focus()
        ihace = 1

    End Sub

    ''' <summary>
    ''' Reloads the coupon by id first, so that txtcodig and the picture match the stored record. It
    ''' then asks for confirmation and requires HRespA to be True after Seguro before deleting the
    ''' row and its image file.
    ''' </summary>
    Private Sub btnkill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkill.Click
        If Val(lblidpro.Text) = 0 Then Exit Sub
        If btnsave.Enabled = True Then Exit Sub
        FindPromoting(Val(lblidpro.Text), 0)
        Dim rSound As String
        rSound = MsgBox("¿Desea Eliminar este cupón de descuento?", vbQuestion + vbYesNo, "Eliminar promoción")
        If rSound = vbNo Then Exit Sub
        ' Reset so that a True left over from an earlier check cannot let the delete through.
        HRespA = False
        Seguro(98, "Eliminar Cupón - " + txtcodig.Text)
        If HRespA = False Then Exit Sub

        Dim oSPs As Boolean = Module1.CrearVarios("DELETE FROM promoting where ppid=" & Val(lblidpro.Text) & ";")

        If oSPs = True Then
            Try

                ' The picture box holds a JPEG opened with Image.FromFile, which keeps the file
                ' locked until the image is disposed, so it is released before DeleteFile. Any
                ' error here is caught, and the success message below is still shown once the row
                ' is gone.
                pbcupon.Image.Dispose()
                pbcupon.Image = Nothing
                Application.DoEvents()
                If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Clientes\" & lblidpro.Text & ".jpg") Then

                    My.Computer.FileSystem.DeleteFile(RGlobaL & Empfolder & "Clientes\" & lblidpro.Text & ".jpg")

                End If
            Catch ex As Exception

            End Try


            MsgBox("¡Cupón Eliminado Satisfactoriamente!", MsgBoxStyle.Information, "Cupón Eliminado")
            Lclear()
        Else
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Information, "Error al Eliminar")
        End If
        ' Whatever the outcome, the list goes back to active coupons on the first tab.
        RadioButton1.Checked = True
        ListarCupones(1)
        TabControl1.SelectTab(0)
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' The checks run in order and stop at the first failure, putting focus on the field that
        ' failed.
        If txtnamepr.Text = "" Then
            MsgBox("¡Debe especificar el nombre de la promoción!", MsgBoxStyle.Exclamation, "Nombre de Promoción incorrecta")
            txtnamepr.Focus()
        ElseIf txtcodig.Text = "" Then
            MsgBox("Código del cupón incorrecto", MsgBoxStyle.Exclamation, "Código incorrecto")
            txtcodig.Focus()
        ElseIf IsNumeric(txtvaldesc.Text) = False Then
            MsgBox("Monto del descuento incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            txtvaldesc.Focus()
        ElseIf txtvaldesc.Text > 99 Or txtvaldesc.Text <= 0 Then
            MsgBox("¡El valor del descuento debe estar en un valor correcto!", MsgBoxStyle.Exclamation, "Valor porcentual de descuento incorrecto")
            txtvaldesc.Focus()
        Else
            If ihace = 0 Then
                ' Placeholders follow the argument order of EjecutarPromoting: @p0 code, @p1 name,
                ' @p2 and @p3 the dates, @p4 the multiple-use option and @p5 the discount.
                ' ppcount, pplace, ppaclance, ppromoting and ppindice start at 0.
                Dim sql As String = "Insert INTO promoting(ppcod,ppromo,ppcount,pplace,pdateini,pdateend,ppclass,ppaclance,ppromoting,ppmount,ppindice) Values (@p0,@p1,0,0,@p2,@p3,@p4,0,0,@p5,0);"
                Dim oSPs As Boolean = EjecutarPromoting(sql, Replace(txtcodig.Text, "'", ""), Replace(txtnamepr.Text, "'", ""), date1.Text, date2.Text, rbmultiple.Checked, CDbl(txtvaldesc.Text))
                If oSPs = True Then

                    ' The insert does not return the new id, so the coupon is looked up again by
                    ' code to put its id into lblidpro, and the image file is named after that id.
                    ' If several rows share the code, the first row returned supplies the id.
                    FindPromoting(txtcodig.Text, 1)
                    ' An existing file for the same id is removed first, after disposing the shown
                    ' image so that the file is not locked.
                    If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Clientes\" & lblidpro.Text & ".jpg") Then
                        Try

                            pbcupon.Image.Dispose()
                            pbcupon.Image = Nothing
                            Application.DoEvents()
                            My.Computer.FileSystem.DeleteFile(RGlobaL & Empfolder & "Clientes\" & lblidpro.Text & ".jpg")


                        Catch ex As Exception

                        End Try
                    End If

                    CrearImageCode(250, 250, RGlobaL & Empfolder & "Clientes\" & lblidpro.Text & ".jpg", txtcodig.Text, txtnamepr.Text)
                    MsgBox("Cupón (" & txtcodig.Text & ") Creado Satisfactoriamente", MsgBoxStyle.Information, "Cupón Nuevo Creado")

                Else
                    Exit Sub
                End If
            Else

                ' Uses the same placeholder order as the insert, plus @p6, the id from lblidpro,
                ' in the WHERE clause. ppcount and pplace are reset to 0 on every update.
                Dim sql As String = "UPDATE promoting SET ppcod=@p0,ppromo=@p1,ppcount=0,pplace=0,pdateini=@p2,pdateend=@p3,ppclass=@p4,ppmount=@p5 WHERE ppid=@p6;"
                Dim oSPs As Boolean = EjecutarPromoting(sql, Replace(txtcodig.Text, "'", ""), Replace(txtnamepr.Text, "'", ""), CStr(date1.Value), CStr(date2.Value), rbmultiple.Checked, CDbl(txtvaldesc.Text), Val(lblidpro.Text))

                If oSPs = True Then
                    If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Clientes\" & lblidpro.Text & ".jpg") Then
                        Try

                            pbcupon.Image.Dispose()
                            pbcupon.Image = Nothing
                            Application.DoEvents()
                            My.Computer.FileSystem.DeleteFile(RGlobaL & Empfolder & "Clientes\" & lblidpro.Text & ".jpg")


                        Catch ex As Exception

                        End Try
                    End If

                    ' The image is regenerated so that a changed code or name appears in the
                    ' stored file.
                    CrearImageCode(250, 250, RGlobaL & Empfolder & "Clientes\" & lblidpro.Text & ".jpg", txtcodig.Text, txtnamepr.Text)
                    MsgBox("Cupón (" & txtcodig.Text & ") Modificado Satisfactoriamente", MsgBoxStyle.Information, "Cupón Editado")

                End If
            End If
            ' A failed insert returns before this point, so the entered coupon stays in the
            ' form.
            FindPromoting(lblidpro.Text, 0)
            ' A failed update also reaches this point, so FindPromoting has just refilled the
            ' fields with the stored values. Setting RadioButton1 does not reload the list on its
            ' own, because its handler acts only when the button has focus; the next line does the
            ' reload.
            RadioButton1.Checked = True
            ListarCupones(1)
            Llock(True)
            btnnuevo.Enabled = True
            btnsave.Enabled = False
            btncancel.Enabled = False

        End If
    End Sub

    Private Function EjecutarPromoting(ByVal sql As String, ByVal ParamArray valores() As Object) As Boolean
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return False
        Try
            myCommand.Connection = CoN
            myCommand.CommandText = sql
            myCommand.Parameters.Clear()
            For n As Integer = 0 To valores.Length - 1
                myCommand.Parameters.AddWithValue("@p" & n, valores(n))
            Next
            myCommand.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        Finally
            myCommand.Parameters.Clear()
            CN_Close(CoN)
        End Try
    End Function

    ''' <summary>
    ''' Only relocks the fields and restores the buttons; the typed values stay until the next load
    ''' or clear.
    ''' </summary>
    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Llock(True)
        btnnuevo.Enabled = True
        btnsave.Enabled = False
        btncancel.Enabled = False
    End Sub

    ''' <summary>
    ''' Limits the discount box to digits, backspace, Enter and a decimal separator. A typed dot or
    ''' comma is first replaced by the character whose code Cambiadecimales returns; any other key
    ''' has its character overwritten so that it is not typed.
    ''' </summary>
    Private Sub txtvaldesc_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtvaldesc.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(48) To Chr(57), Chr(8), Chr(13), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        ' Enter moves focus to the next field. The handlers below chain Enter through name,
        ' discount, option, code and both dates, ending at the toolbar.
        If e.KeyChar = Chr(Keys.Enter) Then rbmultiple.Focus()
    End Sub

    Private Sub txtnamepr_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnamepr.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then txtvaldesc.Focus()
    End Sub

    Private Sub rbmultiple_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rbmultiple.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then txtcodig.Focus()
    End Sub

    Private Sub txtcodig_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcodig.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then date1.Focus()
    End Sub

    Private Sub date1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles date1.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then date2.Focus()
    End Sub

    Private Sub date2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles date2.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then ToolStrip1.Focus()
    End Sub

    ''' <summary>
    ''' Printing and export work only when the grid has rows and no edit is open.
    ''' </summary>
    Private Sub ImprimirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripMenuItem.Click
        If dbpromoting.Rows.Count = 0 Then Exit Sub
        If btnsave.Enabled = True Then Exit Sub
        imprimirtodos(0, True)

    End Sub
    ''' <summary>
    ''' Produces output only when i = 0. The nine entries of each array line up with the nine grid
    ''' columns built by ListarCupones, and Label86 supplies the active or expired caption of the
    ''' current list.
    ''' </summary>
    Public Sub imprimirtodos(ByVal i As Short, ByVal iNorma As Boolean)
        Dim Prin As Boolean = False
        Dim OpcPrintView As New OpcionPrint
        If i = 0 Then
            Dim pColIndices() As Integer = {0, 1, 2, 3, 4, 5, 6, 7, 8}
            Dim pColSizes() As Integer = {80, 200, 100, 100, 100, 100, 100, 100, 100}
            Dim pColOffSets() As Integer = {0, 80, 200, 100, 100, 100, 100, 100, 100}
            Dim pColAligns() As Integer = {0, 0, 0, 0, 0, 0, 0, 0, 1}
            Dim pHeaders() As String = {"", "", "", "", "", "", "", "", ""}
            Dim niveles() As Integer = {0, 0, 0, 0, 0, 0, 0, 0, 0}
            Dim foot As String = ""

            OpcPrintView.MadeReportPrinted(iNorma, dbpromoting, dbpromoting.Rows.Count - 1, "Cupones de Descuento", Label86.Text, 6, 7, False, pColIndices, pColSizes, pColOffSets, pColAligns, pHeaders, niveles, 0, True)

        End If

    End Sub

    ''' <summary>
    ''' Any exception from the dialog or from ExportarReporteS is caught and ignored.
    ''' </summary>
    Private Sub ExportarLIstadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarLIstadoToolStripMenuItem.Click
        If dbpromoting.Rows.Count = 0 Then Exit Sub
        If btnsave.Enabled = True Then Exit Sub
        Dim D2 As New SaveFileDialog()

        D2.Title = "Exportar Listado de Cupones Activos"
        D2.Filter = "Archivo de Excel (*.xls) |*.xls"
        Try


            If D2.ShowDialog = Windows.Forms.DialogResult.OK Then
                ExportarReporteS(dbpromoting, "Cupones de Descuento", D2.FileName, "")
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid columns and fills them from every row of promoting, ordered by name.
    ''' Stodos = 1 keeps the coupons that GetAplica reports as Activo; any other value keeps the
    ''' rest, including rows whose dates fail to convert (status Error).
    ''' </summary>
    Private Sub ListarCupones(ByVal Stodos As Integer)

        dbpromoting.Columns.Clear()
        dbpromoting.Columns.Add(0, "ID")
        dbpromoting.Columns.Add(1, "Promoción")
        dbpromoting.Columns.Add(2, "Código")
        dbpromoting.Columns.Add(3, "Desc %")
        dbpromoting.Columns.Add(4, "Alcance")
        dbpromoting.Columns.Add(5, "Fecha Inicia")
        dbpromoting.Columns.Add(6, "Fecha Final")
        dbpromoting.Columns.Add(7, "Status")
        ' Column 8 shows ppindice, and its header carries the currency name from Mone.
        dbpromoting.Columns.Add(8, "Total " & Mone.ToString)

        dbpromoting.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbpromoting.Columns(0).Width = 50
        dbpromoting.Columns(1).Width = 200
        Label86.Text = "Cupones Activos"
        If Stodos = 0 Then Label86.Text = "Cupones Vencidos"

        ' If the connection fails, the grid keeps its new headers but has no rows.
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Exit Sub

        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select ppid,ppcod,ppromo,ppcount,pplace,pdateini,pdateend,ppclass,ppaclance,ppromoting,ppmount,ppindice FROM promoting order by ppromo asc;"
        Try

            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            Dim fdate As String

            dbpromoting.Rows.Clear()
            For i = 0 To myData.Rows.Count - 1
                Dim iA As Boolean = False

                fdate = GetAplica(myData.Rows(i)("pdateini").ToString, myData.Rows(i)("pdateend").ToString)

                If Stodos = 1 Then
                    If fdate = "Activo" Then iA = True

                ElseIf fdate <> "Activo" Then
                    iA = True
                End If

                If iA = True Then
                    ' Adding the text to 0.0 turns the stored value into a Double before rounding
                    ' to 3 places; for example, 12.3456 is shown as 12.346 after
                    ' Reemplazardecimales.
                    dbpromoting.Rows.Add(myData.Rows(i)("ppid").ToString, myData.Rows(i)("ppromo").ToString, myData.Rows(i)("ppcod").ToString, Reemplazardecimales(Math.Round(0.0 + myData.Rows(i)("ppmount").ToString, 3)), myData.Rows(i)("ppaclance").ToString, myData.Rows(i)("pdateini").ToString, myData.Rows(i)("pdateend").ToString, fdate, Reemplazardecimales(Math.Round(0.0 + myData.Rows(i)("ppindice").ToString, 3)))
                End If
            Next
            CN_Close(CoN)
            Exit Sub
        Catch ex As Exception
            CN_Close(CoN)
            Exit Sub
        Finally
            CN_Close(CoN)
        End Try
    End Sub
    ''' <summary>
    ''' Paints the list caption, clears the detail tab and shows the active coupons.
    ''' </summary>
    Private Sub CuponOferta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label86.BackColor = MyColorDordaBex
        Label11.Text = "Total en " & Mone.ToString
        Lclear()
        ListarCupones(1)

    End Sub
    Private Function FindPromoting(ByVal bfind As String, ByVal old As Integer) As Boolean
        If bfind = "" Then Return False
        bfind = Replace(bfind, "'", "")
        Dim varstr
        varstr = " where ppcod=@bfind"
        If old = 0 Then varstr = " where ppid=@bfind"
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return False
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select * FROM promoting" & varstr & ";"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bfind", bfind)
        myAdapter.SelectCommand = myCommand

        Try
            Dim sSI As Boolean = False

            myAdapter.Fill(myData)
            myCommand.Parameters.Clear()
            ' The previous image is disposed first so that its file is unlocked, and the copy
            ' button stays disabled unless a stored image is found below.
            If pbcupon.Image IsNot Nothing Then pbcupon.Image.Dispose()
            pbcupon.Image = Nothing
            tlcopypict.Enabled = False
            If myData.Rows.Count > 0 Then
                lblidpro.Text = Val(myData.Rows(0)("ppid").ToString)
                txtcodig.Text = myData.Rows(0)("ppcod").ToString
                txtnamepr.Text = myData.Rows(0)("ppromo").ToString
                date1.Value = CDate(myData.Rows(0)("pdateini").ToString)
                date2.Value = CDate(myData.Rows(0)("pdateend").ToString)
                ' ppclass holds the multiple-use option saved from rbmultiple.Checked.
                rbmultiple.Checked = CBool(myData.Rows(0)("ppclass").ToString)
                lblalcance.Text = Val(myData.Rows(0)("ppaclance").ToString)
                txtvaldesc.Text = Reemplazardecimales(Math.Round(0.0 + myData.Rows(0)("ppmount").ToString, 3))
                lblenbs.Text = Reemplazardecimales(Math.Round(0.0 + myData.Rows(0)("ppindice").ToString, 3))
                lblaplica.Text = GetAplica(date1.Value, date2.Value)
                sSI = True
                ' Image.FromFile keeps the JPEG locked while it is shown, which is why every
                ' delete path disposes pbcupon.Image first.
                If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Clientes\" & lblidpro.Text & ".jpg") Then
                    pbcupon.Image = Image.FromFile(RGlobaL & Empfolder & "Clientes\" & lblidpro.Text & ".jpg")
                    tlcopypict.Enabled = True
                End If

                btnedit.Enabled = True

                btnkill.Enabled = True
            Else
                lblidpro.Text = 0
                txtnamepr.Text = ""
                txtcodig.Text = ""
                date1.Value = main.lblfecaja.Text
                date2.Value = main.lblfecaja.Text
                txtvaldesc.Text = 0
                rbmultiple.Checked = True
                lblalcance.Text = ""
                lblaplica.Text = ""
                lblenbs.Text = 0

            End If
            CN_Close(CoN)
            Return sSI

        Catch ex As Exception
            myCommand.Parameters.Clear()
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Compares a date range with the working date in main.lblfecaja, both ends inclusive. For a
    ''' range from the 1st to the 31st, a working date of the 31st gives Activo and the next day
    ''' gives Vencido. A date that cannot be converted gives Error.
    ''' </summary>
    Function GetAplica(ByVal d1 As String, ByVal d2 As String) As String
        Try
            Dim fDateIni As Date
            Dim fdateEnd As Date
            Dim fdateAct As Date
            fDateIni = CDate(d1)
            fdateEnd = CDate(d2)
            fdateAct = CDate(main.lblfecaja.Text)
            Dim Aplica As String = "Vencido"
            If fdateAct >= fDateIni And fdateAct <= fdateEnd Then Aplica = "Activo"
            Return Aplica
        Catch ex As Exception
            Return "Error"
        End Try
    End Function
    ''' <summary>
    ''' Index of the last grid row picked by click or key, read by laccion1; it starts at 0.
    ''' </summary>
    Dim slrow As Integer
    Private Sub dbpromoting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbpromoting.Click
        If dbpromoting.Rows.Count = 0 Then Exit Sub
        slrow = dbpromoting.CurrentRow.Index
    End Sub
    Private Sub dbpromoting_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dbpromoting.KeyUp
        If dbpromoting.Rows.Count = 0 Then Exit Sub
        slrow = dbpromoting.CurrentRow.Index
    End Sub
    Private Sub dbpromoting_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbpromoting.DoubleClick
        If dbpromoting.Rows.Count = 0 Then Exit Sub
        laccion1()
    End Sub
    Private Sub dbpromoting_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dbpromoting.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            If dbpromoting.Rows.Count = 0 Then Exit Sub
            laccion1()
        End If
    End Sub
    ''' <summary>
    ''' Column 0 of the chosen row holds ppid, so the coupon is loaded by id, and the detail tab is
    ''' shown only if it was found. Ignored while an edit is open.
    ''' </summary>
    Private Sub laccion1()
        If btnsave.Enabled = True Then Exit Sub
        Dim sisele As Boolean = FindPromoting(Val(dbpromoting(0, slrow).Value), 0)
        If sisele = True Then
            TabControl1.SelectTab(1)
        End If
    End Sub


    ''' <summary>
    ''' Builds a new image from the current code and name at the chosen path instead of copying the
    ''' stored file. The button is enabled only when FindPromoting found a stored image.
    ''' </summary>
    Private Sub tlcopypict_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlcopypict.Click
        If btnsave.Enabled = True Then Exit Sub
        Dim D2 As New SaveFileDialog()
        D2.Title = "Guardar Imagen de Cupon Actual"
        D2.Filter = "Archivo de Imagen (*.jpg) |*.jpg"
        Try
            If D2.ShowDialog() = Windows.Forms.DialogResult.OK Then
                CrearImageCode(250, 250, D2.FileName, txtcodig.Text, txtnamepr.Text)

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The Focused check skips the change made when code sets RadioButton1.Checked after a save or
    ''' delete; those paths reload the list themselves.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Focused = False Then Exit Sub
        If btnsave.Enabled = True Then Exit Sub
        ListarCupones(1)
    End Sub

    ''' <summary>
    ''' Lists the coupons that are not active, with the same focus and open-edit guards as
    ''' RadioButton1.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Focused = False Then Exit Sub
        If btnsave.Enabled = True Then Exit Sub
        ListarCupones(0)
    End Sub
End Class
