' Declares the controls and private state of a Windows Forms form whose layout is built by
' InitializeComponent. The constructor creates the layout, and Dispose frees the designer's
' component container before handing off to the base form.
Imports MySql.Data.MySqlClient
Imports TFHKADIR
Imports System.IO.Ports
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Presupuestos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls through Handles clauses. Friend makes them
    ''' reachable from elsewhere in the assembly, and each stays Nothing until InitializeComponent
    ''' assigns it.
    ''' </summary>
    Friend WithEvents txtsearch As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbltipe1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CambiarDeProductosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblvende As System.Windows.Forms.Label
    Friend WithEvents lblmodelo As System.Windows.Forms.Label
    Friend WithEvents lblinforma As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btndevol1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblpedido As System.Windows.Forms.Label
    Friend WithEvents lblrestringir As System.Windows.Forms.Label
    Friend WithEvents PredefinirBusquedaPorReferenciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblivaret As System.Windows.Forms.Label
    Friend WithEvents lblislr As System.Windows.Forms.Label
    Friend WithEvents px1 As System.Windows.Forms.TextBox
    Friend WithEvents MostrarImaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblotracambia As System.Windows.Forms.Label
    Friend WithEvents tpl1 As System.Windows.Forms.ToolTip

    Private iprecio2 As Double
    Private iprecio1 As Double
    Private slrow As Integer
    ''' <summary>
    ''' A new stock instance is created with each form, before the constructor body runs.
    ''' </summary>
    Private pro As New stock
    ''' <summary>
    ''' Dim at class level makes this field private, like the ones above.
    ''' </summary>
    Dim reteneriva As Double

    ''' <summary>
    ''' InitializeComponent must run first, since every control field is Nothing until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from finalization, so the managed container is
        ' left alone, and a Nothing container is skipped.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, so the form's own resources are released in both cases.
        MyBase.Dispose(disposing)
    End Sub
End Class
