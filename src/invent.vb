' Declares part of the invent form class: designer-generated controls (a text box, labels and menu
' items) plus private integer state, with SQL Server and MySQL client namespaces imported for the
' class's other parts.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports MySql.Data.Types
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class invent
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls' events through Handles clauses, and
    ''' Friend keeps them reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents txtalerta As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblpciva As System.Windows.Forms.Label
    Friend WithEvents AfectanATodoElInventarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AumentarODisminuirPreciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnucequivale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Each of these Integer fields starts at 0 when a form instance is created, since nothing here
    ''' assigns them.
    ''' </summary>
    Private Esnuevo As Integer
    Private ItemsImpresos As Integer
    Private maximoTotal As Integer
    Dim page1 As Integer
    Private micombo As Integer

End Class
