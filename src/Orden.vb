' Holds the designer-managed half of the orden form: the constructor, the Dispose override, the
' component container, and Friend WithEvents fields for its grid columns, toolbar items, labels,
' text boxes, combo boxes, radio buttons and panels. Because the fields are WithEvents, handler
' methods in the class can bind to these controls with Handles clauses. Two private Integer
' fields, Esnuevo and slrow, carry per-instance state shared by the class's other members.
' Disposal goes through the overridden Dispose, which releases the container before handing off to
' Form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class orden
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only InitializeComponent runs here, so every control field below stays Nothing until that
    ''' call returns, and any extra construction work has to come after it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose, where disposing is True, and the
        ' Nothing check covers a form that never created one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Called in every case, so Form's own cleanup still runs during finalization and when no
        ' container exists.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The seven grid columns are declared out of numeric order, starting with Column6, so code
    ''' should refer to them by field rather than assume a position from the name.
    ''' </summary>
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblordennro As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblestado As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbmedio As System.Windows.Forms.ComboBox
    Friend WithEvents txtdir As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txttelef As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbldate As System.Windows.Forms.Label
    Friend WithEvents btndevol1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbli4 As System.Windows.Forms.Label
    Friend WithEvents lblb4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtislr As System.Windows.Forms.TextBox
    Friend WithEvents txtivaret As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents pxiva As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnProd As System.Windows.Forms.Button
    Friend WithEvents lblretenido As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Declared with Dim at class level, so both fields are Private and start at 0 for each new
    ''' form instance until other members assign them.
    ''' </summary>
    Dim Esnuevo As Integer
    Dim slrow As Integer

End Class
