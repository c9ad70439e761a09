' Designer half of the proveedor Windows form. The constructor builds the form through
' InitializeComponent, and Dispose releases the components container before the base form cleans
' up. The WithEvents fields hold the labels, layout panels, menu items, date pickers and toolbar
' items, so Handles clauses can bind to them.
Imports MySql.Data.MySqlClient
Imports System
Imports System.Drawing.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class proveedor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent is the only step here, so all setup of the controls declared below
    ''' happens inside that call.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is disposed only when disposing is True and the container
        ' exists, which avoids a null reference when the form has no designer components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs on every path, so the form's own resources are released even when
        ' components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves its Handles-bound
    ''' event handlers to that control.
    ''' </summary>
    Friend WithEvents lbldeuda As System.Windows.Forms.Label
    Friend WithEvents lblfact As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblsaldoinf As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lbltpagado As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents DocumentosPendientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbltdocs As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TodosLosDocumentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' These per-instance integers start at 0 and keep their values for the life of the form.
    ''' </summary>
    Private ItemsImpresos As Integer
    Private maximoTotal As Integer
    Private page1 As Integer
    Private Pcrea As Integer
    Private slrow As Integer
    Private slrow1 As Integer
    Private selinicio As Integer
    Private selfin As Integer
    Private seldonde As Integer
    Private selmax As Integer
End Class
