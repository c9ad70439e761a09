' Declares the designer half of a Windows Forms form: menu items, a toolbar, nested tab controls
' and pages, text boxes, labels, combo boxes and a tooltip, plus private fields for a print
' document and related counters. The control fields are only declared here. They stay Nothing
' until InitializeComponent, called by the constructor, creates them. Because they are WithEvents,
' handler methods anywhere in the partial class can bind to them by name with Handles clauses. The
' Dispose override releases the components container before handing off to the base form's
' cleanup.
Imports JalvaFen.basemenu
Imports JalvaFen.basecomun
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Text
Imports System.Drawing.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class iServicios
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend exposes these controls to any code in the same assembly, not just this form, and
    ''' WithEvents rebinds any Handles-based handlers whenever a field is reassigned.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuscarPorListadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadoCompletoDeInventarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EdiciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModificarYAgregarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModificarCódigoDeProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents button2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnrevisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdsalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btninicia As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtpr2 As System.Windows.Forms.TextBox
    Friend WithEvents txtpr1 As System.Windows.Forms.TextBox
    Friend WithEvents txtprecio2 As System.Windows.Forms.TextBox
    Friend WithEvents txtprecio1 As System.Windows.Forms.TextBox
    Friend WithEvents txtdescribe As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents lblutimafecha As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite its name this field is typed as a Label, so it shows text but offers no user
    ''' editing, and code treating it as a TextBox would not compile.
    ''' </summary>
    Friend WithEvents TextBox42 As System.Windows.Forms.Label
    Friend WithEvents txtcostosalidas As System.Windows.Forms.Label
    Friend WithEvents txtprosalida As System.Windows.Forms.Label
    Friend WithEvents txtcostorealvendido As System.Windows.Forms.Label
    Friend WithEvents txtsalidas As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents lblcaption5 As System.Windows.Forms.Label
    Friend WithEvents llt5 As System.Windows.Forms.Label
    Friend WithEvents llp5 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    ''' <summary>
    ''' The combo boxes are the only selection controls declared here, and their item lists must be
    ''' filled before code reads a selection from them.
    ''' </summary>
    Friend WithEvents cmbmonedappal As System.Windows.Forms.ComboBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents lblpreciop1 As System.Windows.Forms.Label
    Friend WithEvents lblpreciop2 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents txteiva1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbiva As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents cmbimpresion As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A single ToolTip component can supply hover text for many controls, each set against this
    ''' one instance.
    ''' </summary>
    Friend WithEvents tpl1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblpciva As System.Windows.Forms.Label

    'Declaracion de variables de iventario
    Private esnuevo As Short
    ''' <summary>
    ''' VB runs field initializers after the base constructor and before the rest of New, so this
    ''' PrintDocument is created and passed through ControladorImpresion.Usar before
    ''' InitializeComponent. The field keeps whatever Usar returns.
    ''' </summary>
    Private imprimedoc As PrintDocument = ControladorImpresion.Usar(New PrintDocument)
    ''' <summary>
    ''' These Integer fields start at zero. As instance fields they keep their values between calls
    ''' for the form's lifetime, so a second run begins from what the first left behind unless
    ''' something resets them.
    ''' </summary>
    Private cory As Integer
    Private corx As Integer
    Private itemsActuales As Integer
    Private maxItems As Integer
    Private ItemsImpresos As Integer
    Private maximoTotal As Integer
    ''' <summary>
    ''' This grid is built at construction but is never added to a Controls collection here, so it
    ''' is not shown on the form by this declaration.
    ''' </summary>
    Private dbtemp As New DataGridView  'tabla temporal para impresion de listado      
    ''' <summary>
    ''' The builder gathers text across calls and is not cleared here, so repeated appends
    ''' accumulate until code empties it.
    ''' </summary>
    Private imagenfiles As New System.Text.StringBuilder

    ''' <summary>
    ''' Controls cannot be touched in this constructor before InitializeComponent returns, because
    ''' until then every control field is still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer created no container-owned components, and
        ' this check prevents a null dereference in that case. With disposing False, as on the
        ' finalizer path, managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on every call, whether or not components existed, so its
        ' handles and child controls are always released.
        MyBase.Dispose(disposing)
    End Sub

End Class
