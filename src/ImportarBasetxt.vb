' Designer half of a Windows Forms window, holding its toolbar, panel, group box and combo box
' controls as fields and releasing its component container on disposal.
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportarBasetxt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Control fields stay Nothing until InitializeComponent assigns them, so it must run first.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Runs only on explicit disposal, and skips forms whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are freed.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind through Handles clauses.
    ''' </summary>
    Friend WithEvents lblstatus As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents label48 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lbltotalf As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblcompran As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnsave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents galter As System.Windows.Forms.Panel
    Friend WithEvents g13 As System.Windows.Forms.GroupBox
    Friend WithEvents c13 As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label

    ''' <summary>
    ''' Class-level Dim makes this private, starting at 0.
    ''' </summary>
    Dim slrow As Int32
End Class
