' Prints the form's result grids and keeps a tab-separated history of processed files that can be
' listed and reopened. imprimirtodos picks a grid by tab index and hands it to
' OpcionPrint.MadeReportPrinted, along with integer and text arrays built for that grid.
' AlmacenarHistoricoLines appends one four-field line to Mprocsshistoric.dat under TempRuta, and
' ListarHistorico reads that same file back into the four columns of dbhistorico. Selecting a
' history row through hacer stores its index in slrow and its file name in lblnamehist. The show
' button then opens that file and marks the form as historic.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Text
Imports MySql.Data.MySqlClient
Imports PrtFiscal_DevPrSeInst
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf


Partial Public Class scanpalm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An i outside 0 to 3 matches no Case, so nothing is printed. Each case sends one grid, that
    ''' grid's last row index (RowCount - 1) and a title. The six arrays within a case share one
    ''' length: ten for cases 0 and 2, seven for case 1 and four for case 3.
    ''' </summary>
    Public Sub imprimirtodos(ByVal i As Short, ByVal iNorma As Boolean)
        Dim sf As Boolean = False
        Dim newprint As New OpcionPrint
        Dim ColDetailsWidhT() As Integer
        Dim ColHeaderBorder() As Integer
        Dim ColDeTituloBorder() As Integer
        Dim coldetallealinga() As Integer
        Dim halith() As Integer
        Dim akosiso() As String
        Select Case i
            Case 0 'Primera pestaña
                ColDetailsWidhT = New Integer(9) {0, 1, 3, 4, 7, 8, 9, 10, 11, 12}
                ColDeTituloBorder = New Integer(9) {100, 200, 100, 100, 100, 100, 100, 100, 100, 100}
                coldetallealinga = New Integer(9) {0, 100, 200, 100, 100, 100, 100, 100, 100, 100}
                ColHeaderBorder = New Integer(9) {0, 0, 1, 1, 1, 1, 1, 1, 1, 1}
                akosiso = New String(9) {"", "Totales de (" & lblmaxitemsl.Text & ") Items", lblexis.Text, lblexistot.Text, lblexfal.Text, lblfaltot.Text, lblexsobra.Text, lblexsobratot.Text, lblexajust.Text, lblexajustot.Text}
                halith = New Integer(9) {100, 100, 200, 100, 100, 100, 100, 100, 100, 100}
                Dim bfuncionretition As String = ""
                ' lblfuncion enters the title only after the show button has opened a history
                ' file. That button sets lblfuncion to "Historico Aplicado del " followed by the
                ' selected row's date.
                If itishistoric = True Then
                    bfuncionretition = lblfuncion.Text
                End If
                newprint.MadeReportPrinted(iNorma, db1, db1.RowCount - 1, "Listado " & bfuncionretition & " procesado de Datos Recolectados", "", 6, 7, False, ColDetailsWidhT, ColDeTituloBorder, coldetallealinga, ColHeaderBorder, akosiso, halith, 0, True)
            Case 1 'Detalles
                ColDetailsWidhT = New Integer(6) {0, 1, 2, 3, 4, 5, 6}
                ColDeTituloBorder = New Integer(6) {100, 200, 100, 100, 100, 100, 100}
                coldetallealinga = New Integer(6) {0, 100, 200, 100, 100, 100, 100}
                ColHeaderBorder = New Integer(6) {0, 0, 1, 1, 1, 1, 1}
                akosiso = New String(6) {"", "Totales", lblitemmax.Text, lbltotalcant.Text, "", "", ""}
                halith = New Integer(6) {0, 100, 200, 100, 100, 100, 100}
                newprint.MadeReportPrinted(iNorma, db2, db2.RowCount - 1, "Detalles de archivo Recolectado ", lblnfilet.Text, 6, 8, False, ColDetailsWidhT, ColDeTituloBorder, coldetallealinga, ColHeaderBorder, akosiso, halith, 0, False)
            Case 2
                ColDetailsWidhT = New Integer(9) {0, 1, 3, 4, 7, 8, 9, 10, 11, 12}
                ColDeTituloBorder = New Integer(9) {100, 200, 100, 100, 100, 100, 100, 100, 100, 100}
                coldetallealinga = New Integer(9) {0, 100, 200, 100, 100, 100, 100, 100, 100, 100}
                ColHeaderBorder = New Integer(9) {0, 0, 1, 1, 1, 1, 1, 1, 1, 1}
                akosiso = New String(9) {"", "Totales de (" & lblrescnt.Text & ") Items", "", "", "", "", "", "", lbltexisrest.Text, lbltotalres1.Text}
                halith = New Integer(9) {100, 100, 200, 100, 100, 100, 100, 100, 100, 100}
                newprint.MadeReportPrinted(iNorma, dbresult, dbresult.RowCount - 1, lblresultar.Text, "", 6, 7, False, ColDetailsWidhT, ColDeTituloBorder, coldetallealinga, ColHeaderBorder, akosiso, halith, 0, True)
            Case 3
                ColDetailsWidhT = New Integer(3) {0, 1, 2, 3}
                ColDeTituloBorder = New Integer(3) {100, 150, 150, 400}
                coldetallealinga = New Integer(3) {0, 100, 150, 200}
                ColHeaderBorder = New Integer(3) {0, 0, 1, 0}
                akosiso = New String(3) {"", "", "", ""}
                halith = New Integer(3) {0, 100, 200, 100}
                newprint.MadeReportPrinted(iNorma, dbhistorico, dbhistorico.RowCount - 1, lblresultar.Text, "", 7, 8, False, ColDetailsWidhT, ColDeTituloBorder, coldetallealinga, ColHeaderBorder, akosiso, halith, 0, False)
        End Select
    End Sub

    ''' <summary>
    ''' Returns False when the history file is missing, leaving dbhistorico with fresh headers and
    ''' no rows. Returns True once every line has been loaded.
    ''' </summary>
    Private Function ListarHistorico() As Boolean
        dbhistorico.Columns.Clear()
        dbhistorico.Columns.Add(0, "Fecha")
        dbhistorico.Columns.Add(1, "Exist. Ajustada")
        ' The cost column header carries the currency text from Mone.
        dbhistorico.Columns.Add(2, "Total. Costo " & Mone.ToString)
        dbhistorico.Columns.Add(3, "Archivo")
        dbhistorico.Columns(0).Width = 100
        dbhistorico.Columns(1).Width = 150
        dbhistorico.Columns(2).Width = 150
        dbhistorico.Columns(3).Width = 300
        dbhistorico.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistorico.Rows.Clear()
        Dim pathtoread As String = TempRuta & "Mprocsshistoric.dat"
        If My.Computer.FileSystem.FileExists(pathtoread) = False Then
            Return False
        Else
            Dim str As New StringBuilder
            Try
                dbhistorico.Rows.Clear()
                ' AlmacenarHistoricoLines uses the same file number 1 for its own open of this
                ' file.
                FileOpen(1, pathtoread, OpenMode.Input)
                Do Until EOF(1)
                    Dim produLn(5) As String
                    ' Fields come in the order AlmacenarHistoricoLines writes them: date, adjusted
                    ' stock, total cost, file name. Any fields past the fourth are ignored. A line
                    ' with fewer than four fields throws, the Catch returns False, and rows
                    ' already added stay in the grid.
                    produLn = Split(LineInput(1), vbTab)
                    dbhistorico.Rows.Add(produLn(0), produLn(1), produLn(2), produLn(3))
                Loop
                FileClose(1)
                Return True
            Catch ex As Exception
                FileClose(1)
                Return False
            Finally
                FileClose(1)
            End Try
        End If
    End Function


    ''' <summary>
    ''' Opens in Append mode, so each call adds one history entry and the file is created if it is
    ''' absent. Returns False if the open or write throws.
    ''' </summary>
    Private Function AlmacenarHistoricoLines(ByVal enfilette As String) As Boolean
        Dim pathtoread As String = TempRuta & "Mprocsshistoric.dat"
        Try
            FileOpen(1, pathtoread, OpenMode.Append)
            ' For example, enfilette "inv1" gives the last field "Rpdc_inv1_89u". That is the name
            ' later shown in column 3 and passed on by the show button.
            PrintLine(1, main.lblfecaja.Text & vbTab & lblexajust.Text & vbTab & lblexajustot.Text & vbTab & "Rpdc_" & enfilette & "_89u")
            FileClose(1)
            Return True
        Catch ex As Exception
            Return False
        Finally
            FileClose(1)
        End Try
    End Function


    Private Sub dbhistorico_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dbhistorico.KeyUp
        hacer()
    End Sub

    ''' <summary>
    ''' Called from both KeyUp and MouseUp, so keyboard and mouse selection behave alike. Nothing is
    ''' selected while tlaplicar or tlstar is enabled. slrow is kept for the show button, which
    ''' reads the date from column 0 of that same row.
    ''' </summary>
    Private Sub hacer()
        If dbhistorico.Rows.Count = 0 Then Exit Sub
        If tlaplicar.Enabled = True Then Exit Sub
        If tlstar.Enabled = True Then Exit Sub
        slrow = dbhistorico.CurrentRow.Index
        lblnamehist.Text = dbhistorico.Item(3, slrow).Value
        tlmostrarhis.Enabled = True
    End Sub

    Private Sub dbhistorico_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dbhistorico.MouseUp
        hacer()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlmostrarhis.Click
        ' "Sin Archivo" is the placeholder this method writes back at the end, so the button does
        ' nothing until hacer picks a row again.
        If lblnamehist.Text = "" Or lblnamehist.Text = "Sin Archivo" Then Exit Sub
        If AbrirHistoricos(lblnamehist.Text) = True Then
            lblfuncion.Text = "Historico Aplicado del " & dbhistorico.Item(0, slrow).Value
            TabControl1.SelectTab(0)
            ' itishistoric makes case 0 of imprimirtodos add lblfuncion to the report title.
            itishistoric = True
        Else
            MsgBox("¡No existe el archivo con la información!", MsgBoxStyle.Exclamation, "Error de archivo")
            itishistoric = False
        End If
        ' This reset runs on both success and failure, so a new selection is needed before the
        ' next open.
        lblnamehist.Text = "Sin Archivo"
        tlmostrarhis.Enabled = False
    End Sub

    Private Sub TabPage2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage2.Enter
        dondememeti = 3
    End Sub

    Private Sub scanpalm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Focus()
    End Sub


End Class
