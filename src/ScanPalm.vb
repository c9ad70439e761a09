' Designer half of the scanpalm form: it declares the grid, tool strip, tab page and label
' controls, plus per-form state fields that start at zero, False or a built path. The constructor
' creates the controls through InitializeComponent, and Dispose releases the designer's component
' container before the base form cleans up.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports MySql.Data.MySqlClient


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class scanpalm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, so the container is released only
        ' then and only if the designer created one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblrescnt As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lbltotalres1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblresultar As System.Windows.Forms.ToolStripLabel
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents db2 As System.Windows.Forms.DataGridView
    Friend WithEvents dbresult As System.Windows.Forms.DataGridView
    Friend WithEvents lbltexisrest As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblnfilet As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dbhistorico As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblnamehist As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlmostrarhis As System.Windows.Forms.ToolStripButton

    Dim cory As Integer
    Dim corx As Integer
    Dim itemsActuales As Integer
    Dim maxItems As Integer
    Dim ItemsImpresos As Integer
    Dim maximoTotal As Integer
    ''' <summary>
    ''' Field initializers run when the form is constructed, before InitializeComponent, so RGlobaL
    ''' and Empfolder must already hold their values by then.
    ''' </summary>
    Dim TempRuta As String = RGlobaL + Empfolder + "Servicios\DTColect\"
    Dim EllugarUbica As Int16 = 0
    Dim EllugarGeti As Int16 = 0
    Dim inpross As Boolean = False
    Dim dondememeti As Integer = 0
    Dim slrow As Integer = 0
    Dim itishistoric As Boolean = False

    ''' <summary>
    ''' Until InitializeComponent runs, every control field above is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
