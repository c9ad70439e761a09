' Designer-side declaration of the Bancos form. It declares the form's controls as WithEvents
' fields, which lets handlers declared with Handles attach to them. The constructor builds those
' controls through InitializeComponent, and Dispose releases the designer component container
' before the base Form cleans up. A few private counters and a string array sit alongside the
' controls as per-instance state.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Bancos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because each WithEvents field
    ''' stays Nothing until it is created and assigned.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form disposal still runs if disposing the container
        ' throws.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing is True), not
            ' during finalization, and it is skipped when no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base Form disposal also disposes the child controls, so the control fields are not
            ' disposed one by one here.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets other code in the same assembly reach these controls directly.
    ''' </summary>
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtmontobs As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbopera As System.Windows.Forms.ComboBox
    Friend WithEvents t3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents t2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblmoving As System.Windows.Forms.ToolStripLabel
    Friend WithEvents t1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents t4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtsaldoinicia As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents lblsaldoin As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tleditc As System.Windows.Forms.ToolStripButton
    Friend WithEvents btncanceladd As System.Windows.Forms.Button
    Friend WithEvents lblfinal As System.Windows.Forms.Label
    Friend WithEvents cmbtipoopera As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblp1 As System.Windows.Forms.Label
    Friend WithEvents lbla1 As System.Windows.Forms.Label
    Friend WithEvents lbla2 As System.Windows.Forms.Label
    Friend WithEvents lblp2 As System.Windows.Forms.Label
    Friend WithEvents lbla3 As System.Windows.Forms.Label
    Friend WithEvents lblp3 As System.Windows.Forms.Label
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents ImprmirHistoricoDeCuentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarHistoricoDeCuentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btncheq As System.Windows.Forms.Button
    Friend WithEvents btnendoso As System.Windows.Forms.Button
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnendososlip As System.Windows.Forms.Button

    ''' <summary>
    ''' slrow and slrow1 are instance Integers that start at 0 for each new form.
    ''' </summary>
    Private slrow As Integer
    Private slrow1 As Integer
    ''' <summary>
    ''' Class-level Dim is Private, so these fields are visible only inside Bancos. misDatos stays
    ''' Nothing until an array is assigned, so check it before indexing.
    ''' </summary>
    Dim ToCrear As Integer
    Dim isedit As Integer
    Dim misDatos() As String

End Class
