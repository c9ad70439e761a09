' Holds the designer side of the Clientes form: the controls it exposes, the disposal of its
' component container, and a set of class-level counters and selection values. The controls are
' declared Friend WithEvents, so code in the same assembly can reach them, and Handles clauses
' stay attached when a field is given a new control. The other fields keep their values between
' events for the life of one form instance. The constructor sets things up in a fixed order: field
' initializers run first, then InitializeComponent.
Imports TfhkaNet.IF.VE
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on the explicit Dispose path. When disposing is False, the
        ' call comes from finalization, where other managed objects may already be gone, so they
        ' are left alone. The Nothing check covers a form that has no non-control components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths and only after the container is freed, so the base Form still
        ' releases its window handle and child controls even when components was Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because each control is declared WithEvents, VB rewires any Handles-based event handlers
    ''' automatically whenever the field is assigned a new control, and detaches them when the field
    ''' is set to Nothing.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cmdexport As System.Windows.Forms.Button
    Friend WithEvents cmdconsult As System.Windows.Forms.Button
    Friend WithEvents lblerror As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmbmoving As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lg1 As System.Windows.Forms.Label
    Friend WithEvents lg3 As System.Windows.Forms.Label
    Friend WithEvents lg2 As System.Windows.Forms.Label
    Friend WithEvents lg5 As System.Windows.Forms.Label
    Friend WithEvents lg4 As System.Windows.Forms.Label
    Friend WithEvents lf1 As System.Windows.Forms.Label
    Friend WithEvents lf2 As System.Windows.Forms.Label
    Friend WithEvents lf3 As System.Windows.Forms.Label
    Friend WithEvents lf4 As System.Windows.Forms.Label
    Friend WithEvents lf5 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents DBPago As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dbpagohis As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnexporthis As System.Windows.Forms.ToolStripButton
    Friend WithEvents AumentarSaldoAFavorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtgrupo As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbidentifica As System.Windows.Forms.ComboBox
    Friend WithEvents cmbjuridica As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbcontribuye As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents chkfacturalibre As System.Windows.Forms.CheckBox
    Friend WithEvents chkagente As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtdeuda As System.Windows.Forms.TextBox
    Friend WithEvents txtafavor As System.Windows.Forms.TextBox
    Friend WithEvents chkstatus As System.Windows.Forms.CheckBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtrecordbs As System.Windows.Forms.Label
    Friend WithEvents txtultimabs As System.Windows.Forms.Label
    Friend WithEvents txtfcredito As System.Windows.Forms.Label
    Friend WithEvents txtcompraf As System.Windows.Forms.Label
    Friend WithEvents txtdesdef As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label

    Dim Esnuevo As Integer 'verifica si el cliente es nuevo -para impedir borrar el form- 1 nuevo 0 no
    ''' <summary>
    ''' Integer fields start at 0 when the form is created, so each of these counters begins at zero
    ''' for every new Clientes instance without an explicit reset.
    ''' </summary>
    Dim ItemsImpresos As Integer
    Dim maximoTotal As Integer 'items totales
    Dim page1 As Integer 'items pagina uno
    Dim Toacc As Integer
    Dim slrow As Integer ' seleccion de fila de grid
    Dim slrow1 As Integer ' seleccion de fila de grid
    Dim slrow2 As Integer ' seleccion de fila de grid
    Dim listadoUno As String
    Dim selinicio As Integer
    Dim selfin As Integer
    Dim seldonde As Integer
    Dim selmax As Integer
    ''' <summary>
    ''' Starts as False for every new form instance, since Boolean fields default to False.
    ''' </summary>
    Dim modiavanced As Boolean

    ''' <summary>
    ''' The New initializer runs inside the constructor, right after the implicit base Form call and
    ''' before InitializeComponent. As a result, each Clientes window owns its own Prod_listados
    ''' object from the moment it is built, and separate windows never share one.
    ''' </summary>
    Dim esther As New Prod_listados

    ''' <summary>
    ''' When this constructor body starts, the base Form constructor and the field initializers have
    ''' already finished. Code reached from InitializeComponent can therefore rely on the
    ''' Prod_listados instance already existing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
