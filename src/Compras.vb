Imports System.Data.Odbc
Imports MySql.Data.MySqlClient


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class compras
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared Friend WithEvents. Friend lets other code in the same
    ''' assembly reach it. WithEvents lets any method whose Handles clause names the field receive
    ''' that control's events. Assigning a different control to the field moves those handlers to
    ''' the new object and detaches them from the old one.
    ''' </summary>
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents lblpr1 As System.Windows.Forms.Label
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents lblpr2 As System.Windows.Forms.Label
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents lblt1 As System.Windows.Forms.Label
    Friend WithEvents lblf2 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents Label146 As System.Windows.Forms.Label
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents Label147 As System.Windows.Forms.Label
    Friend WithEvents grpshow1 As System.Windows.Forms.Panel
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents lblpciva As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    ''' <summary>
    ''' These three fields are TextBoxes, so their values are strings. Any arithmetic on them needs
    ''' a conversion, and that conversion throws on empty or non-numeric text unless the code guards
    ''' against it.
    ''' </summary>
    Friend WithEvents txtdescuentogex As System.Windows.Forms.TextBox
    Friend WithEvents txtdescuentog3 As System.Windows.Forms.TextBox
    Friend WithEvents txtdescuentog2 As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    ''' <summary>
    ''' The order in which these DataGridViewTextBoxColumn fields are declared does not decide where
    ''' they appear in a grid. Display order comes from the grid's Columns collection and each
    ''' column's DisplayIndex, so moving a declaration changes nothing on screen.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The numbers in these column names are not a continuous run, so code cannot build the names
    ''' from a counter in a loop. Refer to each field directly, or look the column up by its Name in
    ''' the grid's Columns collection.
    ''' </summary>
    Friend WithEvents Column25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column39 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column43 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column45 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column46 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column47 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column48 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column62 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column63 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column64 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A ComboBox reports SelectedIndex -1 and SelectedItem Nothing when no entry is chosen. Code
    ''' reading cmbmoving has to handle that state before using the selection as an index or a
    ''' value.
    ''' </summary>
    Friend WithEvents cmbmoving As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The ToolStripSeparator, ToolStripLabel, ToolStripButton and menu item fields derive from
    ''' ToolStripItem, not Control. They never appear in a form's or panel's Controls collection, so
    ''' a search there by name will not find them; they are reached through their owning strip's
    ''' Items.
    ''' </summary>
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lbli4 As System.Windows.Forms.Label
    Friend WithEvents Label168 As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents label55 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblfact1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents label58 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblfecha1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents button8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblprov1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A ToolStripDropDownButton opens its drop-down list when clicked. Each ToolStripMenuItem in
    ''' that list raises its own Click event, separate from the button's, so work for a menu choice
    ''' must be handled on the item.
    ''' </summary>
    Friend WithEvents btnrevisar As System.Windows.Forms.ToolStripDropDownButton
    ''' <summary>
    ''' WithEvents binding is by field name, so a Handles clause must spell these long menu item
    ''' names exactly. Renaming a field without updating its Handles clauses is a compile error.
    ''' </summary>
    Friend WithEvents ExportarElListadoDeComprasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarTodosLosProductosEnCadaCompraListadaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label138 As System.Windows.Forms.Label
    ''' <summary>
    ''' lbltotalr and lblconquemon are Labels, so any amount shown in them is text. Reading that
    ''' text back as a number needs a conversion that fails on empty strings or on formatting such
    ''' as currency symbols.
    ''' </summary>
    Friend WithEvents lbltotalr As System.Windows.Forms.Label
    Friend WithEvents lblconquemon As System.Windows.Forms.Label

    ''' <summary>
    ''' Class-level Dim is Private, so these values are visible only inside this form. Each new form
    ''' instance starts them at zero, and they then persist across event calls for as long as the
    ''' form lives.
    ''' </summary>
    Dim ItemsImpresos As Integer
    ''' <summary>
    ''' maximoTotal is a 32-bit Integer, holding whole numbers from -2,147,483,648 to 2,147,483,647.
    ''' Any fractional part assigned to it is rounded away. Visual Basic checks integer overflow by
    ''' default, so arithmetic that leaves this range throws OverflowException rather than wrapping.
    ''' </summary>
    Dim maximoTotal As Integer
    ''' <summary>
    ''' slrow and slrow1 start at 0, as noted above. If they serve as indexes, 0 is also the first
    ''' valid position, so zero alone cannot mark "not yet set". Code that needs that distinction
    ''' must assign another value such as -1 or track it separately.
    ''' </summary>
    Dim slrow As Integer
    Dim slrow1 As Integer

    ''' <summary>
    ''' Page1 also starts at zero on every new instance of the form.
    ''' </summary>
    Dim Page1 As Integer


End Class
