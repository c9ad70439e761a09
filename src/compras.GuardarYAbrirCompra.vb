' Saves a purchase to two places and can read its item lines back into the grid. GuardarComPrA
' needs at least one row in db3. It gets a code from AumentarNumbers and builds an INSERT for
' lista_compras from the form's fields. It then writes the grid to a tab-separated .dat file named
' by that code, and runs the insert only after the write succeeds. AbrirComprafile reads the same
' file format back into db3 and fills defaults for empty fields. Both file methods use file number
' 1 and close it in Finally.
Imports System.Text

Partial Public Class compras
    Inherits System.Windows.Forms.Form

    Public Sub GuardarComPrA()
        ' An empty grid returns here, before a code is requested, so no file, row or code is
        ' produced.
        If db3.Rows.Count() = 0 Then
            MsgBox("¡Debe tener por lo menos un (1) Producto para guardar!", vbInformation, "Datos incompletos - Compras")
            Exit Sub
        End If
        ' The same code becomes buy_codigo and the .dat file name, which links the database row to
        ' its item file.
        Dim prefijo As String = AumentarNumbers("f"c)

        Dim query1 As String
        ' The two statements differ in the text boxes that fill Buy_baseA1 through Buy_flete8, and
        ' in Buy_cif, Buy_tot1, buy_enterprise and buy_IDenter, which the second form sets to 0 or
        ' ''. Each amount passes through CDbl and then a comma-to-dot Replace. With a
        ' comma-decimal culture, "1.234,5" becomes 1234.5, which prints as "1234,5" and is sent as
        ' 1234.5. Text that CDbl rejects throws here, before any file is written.
        If RadioButton3.Checked = True Then
            ' rba, rbamb and rbcre are joined in as the unquoted words True or False. txtprovee2
            ' has its apostrophes removed, not doubled.
            query1 = "INSERT INTO lista_compras(buy_codigo,buy_fecha,buy_fechaa,buy_numerof,buy_ncontrol,buy_idprov,buy_provnombre,buy_provrif,buy_fechavence,Buy_moneda,Buy_desc1,Buy_desc2,Buy_desc3,Buy_desc4,Buy_desc5,Buy_baseA1,Buy_flete1,Buy_flete2,Buy_flete3,Buy_flete4,Buy_flete5,Buy_flete6,Buy_flete7,Buy_flete8,Buy_status,Buy_cif,Buy_tot1,Buy_baseimport,Buy_baseivaimport,buy_enterprise,buy_IDenter,Buy_conforma,buy_calcul,Buy_total,buy_usuario,buy_equipo,buy_pagado,buy_doc,buy_ambito,buy_tipo,buy_numeroafec,Buy_indirects,Buy_indifined) VALUES('" & prefijo & "','" & EscaparSql(txtemite.Text) & "','" & EscaparSql(txtaplica.Text) & "','" & EscaparSql(txtnumfac.Text) & "','" & EscaparSql(txtcontrol.Text) & "'," & Val(txtidprov.Text) & ",'" & EscaparSql(txtprov.Text.ToUpper) & "','" & EscaparSql(txtrifprov.Text) & "','" & EscaparSql(txtvence.Text) & "','" & EscaparSql(cmbmoneda.Text) & "'," & Replace(CDbl(txtdesc1.Text), ",", ".") & "," & Replace(CDbl(txtdesc2.Text), ",", ".") & "," & Replace(CDbl(txtdesc3.Text), ",", ".") & "," & Replace(CDbl(txtrec.Text), ",", ".") & "," & Replace(CDbl(txtdescuentog1.Text), ",", ".") & "," & Replace(CDbl(txtfobi.Text), ",", ".") & "," & Replace(CDbl(txtfletei.Text), ",", ".") & "," & Replace(CDbl(txtseguroi.Text), ",", ".") & "," & Replace(CDbl(txtajusti.Text), ",", ".") & "," & Replace(CDbl(txtotri.Text), ",", ".") & "," & Replace(CDbl(txtderi.Text), ",", ".") & "," & Replace(CDbl(txtnaci.Text), ",", ".") & "," & Replace(CDbl(txtajus2i.Text), ",", ".") & "," & Replace(CDbl(TextBox4.Text), ",", ".") & ",'En Uso'," & Replace(CDbl(txtotr1.Text), ",", ".") & "," & Replace(CDbl(txtotr2.Text), ",", ".") & ",0,0,'" & Replace(txtprovee2.Text.ToUpper, "'", "") & "'," & lblid2.Text & ",'Sin Aplicar'," & 1 & "," & Replace(CDbl(LBLSUBtotal.Text), ",", ".") & ",'" & UserOnline & "','" & YoSoy & "',0," & rba.Checked & "," & rbamb.Checked & "," & rbcre.Checked & ",'" & EscaparSql(txtna.Text) & "'," & Replace(CDbl(txtindirec.Text), ",", ".") & "," & Replace(CDbl(0), ",", ".") & ");"
        Else
            query1 = "INSERT INTO lista_compras(buy_codigo,buy_fecha,buy_fechaa,buy_numerof,buy_ncontrol,buy_idprov,buy_provnombre,buy_provrif,buy_fechavence,Buy_moneda,Buy_desc1,Buy_desc2,Buy_desc3,Buy_desc4,Buy_desc5,Buy_baseA1,Buy_flete1,Buy_flete2,Buy_flete3,Buy_flete4,Buy_flete5,Buy_flete6,Buy_flete7,Buy_flete8,Buy_status,Buy_cif,Buy_tot1,Buy_baseimport,Buy_baseivaimport,buy_enterprise,buy_IDenter,Buy_conforma,buy_calcul,Buy_total,buy_usuario,buy_equipo,buy_pagado,buy_doc,buy_ambito,buy_tipo,buy_numeroafec,Buy_indirects,Buy_indifined) VALUES('" & prefijo & "','" & EscaparSql(txtemite.Text) & "','" & EscaparSql(txtaplica.Text) & "','" & EscaparSql(txtnumfac.Text) & "','" & EscaparSql(txtcontrol.Text) & "'," & Val(txtidprov.Text) & ",'" & EscaparSql(txtprov.Text.ToUpper) & "','" & EscaparSql(txtrifprov.Text) & "','" & EscaparSql(txtvence.Text) & "','" & EscaparSql(cmbmoneda.Text) & "'," & Replace(CDbl(txtdesc1.Text), ",", ".") & "," & Replace(CDbl(txtdesc2.Text), ",", ".") & "," & Replace(CDbl(txtdesc3.Text), ",", ".") & "," & Replace(CDbl(txtrec.Text), ",", ".") & "," & Replace(CDbl(txtdescuentog1.Text), ",", ".") & "," & Replace(CDbl(txtprobase.Text), ",", ".") & "," & Replace(CDbl(txtflt.Text), ",", ".") & "," & Replace(CDbl(txtotr.Text), ",", ".") & "," & Replace(CDbl(txtfl1.Text), ",", ".") & "," & Replace(CDbl(txtfl2.Text), ",", ".") & "," & Replace(CDbl(txtfletei.Text), ",", ".") & "," & Replace(CDbl(txtnaci.Text), ",", ".") & "," & Replace(CDbl(txtajusti.Text), ",", ".") & "," & Replace(CDbl(txtotri.Text), ",", ".") & ",'En Uso',0,0,0,0,'',0,'Sin Aplicar'," & 1 & "," & Replace(CDbl(LBLSUBtotal.Text), ",", ".") & ",'" & UserOnline & "','" & YoSoy & "',0," & rba.Checked & "," & rbamb.Checked & "," & rbcre.Checked & ",'" & EscaparSql(txtna.Text) & "'," & Replace(CDbl(txtindirec.Text), ",", ".") & "," & Replace(CDbl(0), ",", ".") & ");"
        End If

        ' The file is written first, so a failed write stops the purchase before any database row
        ' exists.
        Dim flg_is As Boolean = GuardaComprafile(prefijo)
        If flg_is = True Then
            ' The label shows the code as soon as the file is saved, before the insert's outcome
            ' is known.
            lblcompran.Text = prefijo
            Dim x As Boolean = CrearVarios(query1)
            If x = True Then
                MsgBox("Compra guardada satisfactoriamente", vbInformation, "Compras")

            Else
                MsgBox("¡No se pudo guardar esta compra!", vbExclamation, "Error al guardar")
            End If
        Else
            MsgBox("¡No se puede almacenar esta compra en la Ruta Principal!", vbExclamation, "Error de Ruta Principal")
        End If


    End Sub

    Private Function EscaparSql(valor As String) As String
        ' Backslashes and single quotes are doubled so they survive inside a quoted SQL literal,
        ' e.g. O'Neil\ becomes O''Neil\\.
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function

    Public Function GuardaComprafile(nfile As String) As Boolean
        ' Files for every purchase share the Servicios folder, one file per code, so saving under
        ' an existing code replaces that file.
        Dim file1 As String = RGlobaL & Empfolder & "Servicios\" & nfile & ".dat"
        Try
            ' Output mode truncates any existing file. File number 1 must not already be open
            ' elsewhere.
            FileOpen(1, file1, OpenMode.Output)

            For i As Integer = 0 To db3.Rows.Count - 1 Step 1
                ' Each row becomes one line of 35 tab-separated values, columns 0 to 34, and an
                ' empty cell writes as an empty field. Values must hold no tabs or line breaks, or
                ' the line will not split back into the same columns.
                PrintLine(1, db3.Item(0, i).Value & Chr(9) & db3.Item(1, i).Value & Chr(9) & db3.Item(2, i).Value & Chr(9) & db3.Item(3, i).Value & Chr(9) & db3.Item(4, i).Value & Chr(9) & db3.Item(5, i).Value & Chr(9) & db3.Item(6, i).Value & Chr(9) & db3.Item(7, i).Value & Chr(9) & db3.Item(8, i).Value & Chr(9) & db3.Item(9, i).Value & Chr(9) & db3.Item(10, i).Value & Chr(9) & db3.Item(11, i).Value & Chr(9) & db3.Item(12, i).Value & Chr(9) & db3.Item(13, i).Value & Chr(9) & db3.Item(14, i).Value & Chr(9) & db3.Item(15, i).Value & Chr(9) & db3.Item(16, i).Value & Chr(9) & db3.Item(17, i).Value & Chr(9) & db3.Item(18, i).Value & Chr(9) & db3.Item(19, i).Value & Chr(9) & db3.Item(20, i).Value & Chr(9) & db3.Item(21, i).Value & Chr(9) & db3.Item(22, i).Value & Chr(9) & db3.Item(23, i).Value & Chr(9) & db3.Item(24, i).Value & Chr(9) & db3.Item(25, i).Value & Chr(9) & db3.Item(26, i).Value & Chr(9) & db3.Item(27, i).Value & Chr(9) & db3.Item(28, i).Value & Chr(9) & db3.Item(29, i).Value & Chr(9) & db3.Item(30, i).Value & Chr(9) & db3.Item(31, i).Value & Chr(9) & db3.Item(32, i).Value & Chr(9) & db3.Item(33, i).Value & Chr(9) & db3.Item(34, i).Value)
            Next
            Return True
        Catch ex As Exception
            Return False
        Finally
            ' The file is closed on success and on failure alike, which frees number 1 for
            ' AbrirComprafile.
            FileClose(1)
        End Try
    End Function


    Public Function AbrirComprafile(nfile As String) As Boolean

        Dim file1 As String = RGlobaL & Empfolder & "Servicios\" & nfile & ".dat"
        Dim line = New StringBuilder

        Try
            ' The grid is cleared before the file is opened. A missing file returns False with db3
            ' empty, and an error mid-file leaves only the rows read so far.
            db3.Rows.Clear()
            FileOpen(1, file1, OpenMode.Input)
            While Not EOF(1)
                Dim sp(39) As String
                ' LineInput drops the line ending, so the builder holds exactly one record.
                line.Append(LineInput(1))
                ' Lines are written with 35 fields, one for each of the 35 columns of db3; the 12
                ' extra tabs let a shorter line of at least 23 fields still reach index 34.
                sp = Split(line.ToString & StrDup(12, vbTab), vbTab, , )
                ' Example: a line of 26 fields plus 12 tabs splits into 38 items, so sp(26) to
                ' sp(34) are empty. Columns 26 to 28 then get UNIDAD, 1 and "1".
                If sp(26) = "" Then
                    sp(26) = "UNIDAD"
                End If
                If sp(27) = "" Then
                    sp(27) = 1
                End If
                If sp(28) = "" Then
                    sp(28) = "1"
                End If
                ' A line with fewer than 23 fields has no sp(34), so it throws here and the load
                ' returns False without adding that line.
                db3.Rows.Add(sp(0), sp(1), sp(2), sp(3), sp(4), sp(5), sp(6), sp(7), sp(8), sp(9), sp(10), sp(11), sp(12), sp(13), sp(14), sp(15), sp(16), sp(17), sp(18), sp(19), sp(20), sp(21), sp(22), sp(23), sp(24), sp(25), sp(26), sp(27), sp(28), sp(29), sp(30), sp(31), sp(32), sp(33), sp(34))
                ' The builder is emptied so the next line is not appended to this one.
                line.Length = 0
            End While
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles btncancelpaso1.Click

        ' Cancel disables the panel and both buttons.
        Panel1.Enabled = False
        btncancelpaso1.Enabled = False
        Button10.Enabled = False


        toton = False

        ' The purchase code shown after a save is replaced with the placeholder.
        lblcompran.Text = "..."

    End Sub
End Class
