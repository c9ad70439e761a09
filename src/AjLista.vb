' Form that loads one data file and a history file when it opens and, if suply is True, writes the
' db1 grid back to that same data file when it closes. Both files are in the Data folder of the
' path built from RGlobaL and Empfolder, so the load and save paths must match. Closing through
' the menu item goes through FormClosing first, so any save happens before the form is disposed.
Partial Public Class AjLista
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid passed to GuardarAqui on closing; its contents are what gets written to i46.msl.
    ''' </summary>
    Friend WithEvents db1 As DataGridView
    Friend WithEvents Pb1 As ProgressBar
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RegresarAVentasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents btnrevisar As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripButton9 As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents txtsearch As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents Button1 As ToolStripButton
    Friend WithEvents lblresponde As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents BuscarPorListadoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents lblextfalta As Label
    Friend WithEvents lbltotalreg As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lblexttotal As Label
    Friend WithEvents lblmarcados As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents db2 As DataGridView
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents ToolStripButton4 As ToolStripButton
    Friend WithEvents lblexsobra As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblregchange As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents e7 As Label
    Friend WithEvents l7 As Label
    Friend WithEvents l1 As Label
    Friend WithEvents e2 As Label
    Friend WithEvents e1 As Label
    Friend WithEvents l3 As Label
    Friend WithEvents l4 As Label
    Friend WithEvents e3 As Label
    Friend WithEvents e6 As Label
    Friend WithEvents e5 As Label
    Friend WithEvents e4 As Label
    Friend WithEvents l6 As Label
    Friend WithEvents l5 As Label
    Friend WithEvents l2 As Label
    Friend WithEvents l8 As Label
    Friend WithEvents e8 As Label
    Friend WithEvents lblchnprices As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents lblpriceschange As Label
    Friend WithEvents Label7 As Label

    Private Sub AjLista_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The save depends on the shared suply flag. When suply is not True, this handler leaves
        ' i46.msl untouched, whatever was changed in the grid.
        If suply = True Then GuardarAqui(db1, RGlobaL & Empfolder & "Data\i46.msl")
    End Sub

    Private Sub AjLista_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' RGlobaL and Empfolder are joined with no separator added, so together they must end in a
        ' backslash for the Data folder to resolve. The same i46.msl path is used again on
        ' closing.
        AbrirAqui(RGlobaL & Empfolder & "Data\i46.msl")
        AbrirHistorico(RGlobaL & Empfolder & "Data\i47.msl")
        lblresponde.Text = "Para buscar desde Listado Presione F4"
    End Sub

    Private Sub RegresarAVentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegresarAVentasToolStripMenuItem.Click
        ' Close raises FormClosing, so the conditional save runs here. Dispose then releases the
        ' form even if it was shown modally, where Close alone does not dispose it.
        Close()
        Dispose()

    End Sub

End Class
