' Shows a product's stored picture and keeps the quote totals current. The two menu handlers build
' a file path from RGlobaL, Empfolder, the "Data\" folder and a product name. The name comes from
' lblsearch or from column 1 of the selected grid row. When that .jpg exists, the handlers copy it
' into invImagenB's picture box and show that form. The checkbox handlers recalculate through
' autosumaFac, and the hover handler rebuilds a tooltip from the total, tax and currency labels.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System
Imports System.Drawing.Drawing2D
Imports System.Text
Imports TfhkaNet.IF

Partial Public Class Presupuestos
    Inherits System.Windows.Forms.Form

    Private Sub MostrarImaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MostrarImaToolStripMenuItem.Click
        Dim [nuevo] As New invImagenB
        ' Both px1 and lblsearch must be non-empty before the file lookup runs.
        If px1.Text = "" Then
            Exit Sub
        End If
        If lblsearch.Text = "" Then
            Return
        End If
        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Data\" & lblsearch.Text & ".jpg") Then
            ' The picture is copied into a new Bitmap and the loaded Image is disposed by Using,
            ' so the .jpg is not kept locked; the previous picture is disposed first so that
            ' repeated views release it.
            Using img As Image = Image.FromFile(RGlobaL & Empfolder & "Data\" & lblsearch.Text & ".jpg")
                If invImagenB.pb1.Image IsNot Nothing Then invImagenB.pb1.Image.Dispose()
                invImagenB.pb1.Image = New Bitmap(img)
            End Using
            invImagenB.Text = UCase(lblsearch.Text)
            invImagenB.Show()
        Else
            MsgBox("¡No existe ninguna imagen asociada a este producto!", MsgBoxStyle.Exclamation, "Sin imagen asociada")
        End If
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        ' Rows whose column 13 evaluates to 1 open no image; Val yields 0 for non-numeric text, so
        ' such rows continue.
        If Val(db1.Item(13, slrow).Value) = 1 Then
            Exit Sub
        End If
        Dim [nuevo] As New invImagenB
        If db1.Item(1, slrow).Value = "" Then
            Exit Sub
        Else
            Dim nom As String
            nom = db1.Item(1, slrow).Value
            If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Data\" & nom & ".jpg") Then
                Using img As Image = Image.FromFile(RGlobaL & Empfolder & "Data\" & nom & ".jpg")
                    If invImagenB.pb1.Image IsNot Nothing Then invImagenB.pb1.Image.Dispose()
                    invImagenB.pb1.Image = New Bitmap(img)
                End Using
                invImagenB.Text = UCase(nom)
                invImagenB.Show()
            Else
                MsgBox("¡No existe ninguna imagen asociada a este producto!", MsgBoxStyle.Exclamation, "Sin imagen asociada")
            End If
        End If
    End Sub

    Private Sub chkagente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkagente.CheckedChanged
        ' Recalculation runs only when the grid has rows, so toggling the checkbox on an empty
        ' document changes nothing.
        If db1.RowCount > 0 Then
            autosumaFac()
        End If

    End Sub

    Private Sub chkfacturalibre_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkfacturalibre.CheckedChanged
        ' Uses the same guard as the agent checkbox and the same autosumaFac call.
        If db1.RowCount > 0 Then
            autosumaFac()
        End If
    End Sub

    Private Sub LinkLabel1_MouseHover(sender As Object, e As System.EventArgs) Handles LinkLabel1.MouseHover
        Dim str As New StringBuilder
        If Val(lbltotalarticulos.Text) > 0 Then
            ' Adding 0.0 converts the label text to a number before rounding to decTot places; for
            ' example "12.456" with decTot 2 shows 12.46.
            str.Append("Total Articulos en documento " & Math.Round(0.0 + lbltotalarticulos.Text, decTot) & vbCrLf)
        End If
        If Val(lbltotalarticulos.Text) > 0 Then
            str.Append("Total Renglones " & lblrenglon.Text & vbCrLf)
        End If


        str.Append("Sub Total " & Mone.ToString & " " & Math.Round(0.0 + LBLSUBtotal.Text, decTot) & vbCrLf)

        ' Each tax band adds a base line and a tax line only when its base label is positive, so
        ' bands with zero base are left out.
        If Val(lblb1.Text) > 0 Then
            str.Append("Base imp. a " & Format(Iva1, "00") & " % " & Mone.ToString & " " & Math.Round(0.0 + lblb1.Text, decTot) & vbCrLf)
        End If
        If Val(lblb1.Text) > 0 Then
            str.Append(IVApais.ToString & "  " & Format(Iva1, "00") & " % " & Mone.ToString & " " & Math.Round(0.0 + lbli1.Text, decTot) & vbCrLf)
        End If

        If Val(lblb2.Text) > 0 Then
            str.Append("Base imp. a " & Format(Iva2, "00") & " % " & Mone.ToString & " " & Math.Round(0.0 + lblb2.Text, decTot) & vbCrLf)
        End If
        If Val(lblb2.Text) > 0 Then
            str.Append(IVApais.ToString & "  " & Format(Iva2, "00") & " % " & Mone.ToString & " " & Math.Round(0.0 + lbli2.Text, decTot) & vbCrLf)
        End If

        If Val(lblb3.Text) > 0 Then
            str.Append("Base imp. a " & Format(Iva3, "00") & " % " & Mone.ToString & " " & Math.Round(0.0 + lblb3.Text, decTot) & vbCrLf)
        End If
        If Val(lblb3.Text) > 0 Then
            str.Append(IVApais.ToString & "  " & Format(Iva3, "00") & " % " & Mone.ToString & " " & Math.Round(0.0 + lbli3.Text, decTot) & vbCrLf)
        End If


        ' The exempt amount appears only when lblb4 is positive.
        If Val(lblb4.Text) > 0 Then
            str.Append("Exento      " & Mone.ToString & " " & Math.Round(0.0 + lblb4.Text, decTot) & vbCrLf)
        End If

        str.Append("Total a Pagar en " & Mone.ToString & " " & lbltotalventa.Text & vbCrLf)
        ' When PvpEnOtraMOneda is set, the total is also converted by PriceInDifMoneyDown with
        ' selector 1 for Mone1 and 2 for Mone2, then formatted to decTot places.
        If PvpEnOtraMOneda Then
            str.Append("Total a Pagar en " & Mone1.ToString & " " & My_Formati(PriceInDifMoneyDown(lbltotalventa.Text, 1), decTot, 1) & vbCrLf)
            str.Append("Total a Pagar en " & Mone2.ToString & " " & My_Formati(PriceInDifMoneyDown(lbltotalventa.Text, 2), decTot, 1) & vbCrLf)
        End If
        ' If the billing currency matches Mone1 or Mone2, the stored lblhidemone amount is shown.
        ' Any other currency adds only the currency line.
        If lblmoneda.Text <> Mone.ToString Then
            str.Append("Moneda Para Facturar " & lblmoneda.Text & vbCrLf)
            If lblmoneda.Text = Mone1.ToString Then
                str.Append("Total en " & lblmoneda.Text & "  " & lblhidemone.Text & vbCrLf)
            End If

            If lblmoneda.Text = Mone2.ToString Then
                str.Append("Total en " & lblmoneda.Text & "  " & lblhidemone.Text & vbCrLf)
            End If

        End If

        ' The text is rebuilt and replaced on every hover, so it always reflects the labels at
        ' that moment.
        tpl1.SetToolTip(LinkLabel1, str.ToString)
        tpl1.ToolTipTitle = "Detalle de Totales y Monedas"
        tpl1.ToolTipIcon = ToolTipIcon.Info

    End Sub
End Class
