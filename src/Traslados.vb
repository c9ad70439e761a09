' Declares every control of a Windows Forms window named Traslados, plus a handful of integer
' counters kept at form level. The text boxes, combo boxes, radio buttons, date pickers, buttons,
' tool-strip items and labels are Friend WithEvents fields, so any code in the same assembly can
' read or set them and any method with a matching Handles clause is bound to their events. The
' nested group boxes, panels and table layout panels are fields as well, so the layout containers
' can be reached and changed in code the same way as the input controls. The seven integers at the
' end have no initializer, so each starts at zero and keeps its value for as long as the form
' instance lives.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Traslados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has no initializer, so it is Nothing until something assigns a container; any code that adds
    ''' to it or disposes through it must allow for that.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because the field is WithEvents, assigning a different Button instance to it moves every
    ''' Handles-bound handler onto the new instance, and assigning Nothing detaches them all;
    ''' replacing the control this way does not need manual AddHandler or RemoveHandler calls.
    ''' </summary>
    Friend WithEvents cmdagrg As System.Windows.Forms.Button
    ''' <summary>
    ''' The te fields are declared out of numeric order, but declaration order has no effect on
    ''' layout or tab order; those come from each control's own properties such as Location and
    ''' TabIndex.
    ''' </summary>
    Friend WithEvents te4 As System.Windows.Forms.TextBox
    Friend WithEvents te9 As System.Windows.Forms.TextBox
    Friend WithEvents te8 As System.Windows.Forms.TextBox
    Friend WithEvents te7 As System.Windows.Forms.TextBox
    Friend WithEvents te6 As System.Windows.Forms.TextBox
    Friend WithEvents te5 As System.Windows.Forms.TextBox
    Friend WithEvents te3 As System.Windows.Forms.TextBox
    Friend WithEvents te2 As System.Windows.Forms.TextBox
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents te1 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtfecha As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txte3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Visual Basic identifiers are case-insensitive, so CMBE2 and cmbe2 name the same field; no
    ''' other member of this class can use a name that differs from it only in case.
    ''' </summary>
    Friend WithEvents CMBE2 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txte5 As System.Windows.Forms.TextBox
    Friend WithEvents cmbe7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents lbldest As System.Windows.Forms.Label
    Friend WithEvents txte6 As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txte8 As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txte9 As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txte10 As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    ''' <summary>
    ''' Children of a TableLayoutPanel are placed by row and column cell rather than by their
    ''' Location, so moving a control inside it means changing its cell, not its coordinates.
    ''' </summary>
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents EstadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblcodigo1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A ToolStripButton is not a Control, so it has no TabIndex and only appears once it is added
    ''' to a tool strip's Items collection; its Click event is what a Handles clause binds to.
    ''' </summary>
    Friend WithEvents cmdcl As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdpr As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' Like lbltc1 and label26, this is a ToolStripLabel; its Text is display only and can be set
    ''' from code, but the user cannot type into it.
    ''' </summary>
    Friend WithEvents lblc1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents label26 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lbltc1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel7 As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' Despite the txt prefix this is a ToolStripLabel, not a TextBox, so it has no
    ''' TextChanged-style editing by the user and cannot receive keyboard input.
    ''' </summary>
    Friend WithEvents txtnro As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblopcione As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' RadioButtons that share the same parent container are mutually exclusive: checking one
    ''' automatically unchecks the others in that parent, so grouping is decided by which GroupBox
    ''' or panel each button sits in.
    ''' </summary>
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl26 As System.Windows.Forms.Label
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A DateTimePicker's Value is always a valid DateTime and never Nothing, so code that reads
    ''' date1 or date2 always gets a date even if the user never touched the control.
    ''' </summary>
    Friend WithEvents date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbd1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbd2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmbmoving As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents tl1 As System.Windows.Forms.Label
    ''' <summary>
    ''' A DataGridViewTextBoxColumn shows nothing on its own; it only appears once it is added to a
    ''' DataGridView's Columns collection, and each cell it creates holds a text value.
    ''' </summary>
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblfechalote As System.Windows.Forms.Label
    Friend WithEvents lblnlote As System.Windows.Forms.Label
    Friend WithEvents lbltotallote As System.Windows.Forms.Label
    Friend WithEvents lblcodigo As System.Windows.Forms.Label
    Friend WithEvents lblelcolor As System.Windows.Forms.Label
    ''' <summary>
    ''' The identifier is used exactly as declared; because of case-insensitivity, any reference
    ''' spelled with different capitals still resolves to this same label.
    ''' </summary>
    Friend WithEvents lbllATALLA As System.Windows.Forms.Label
    Friend WithEvents lbltotaltyc As System.Windows.Forms.Label
    Friend WithEvents lbllote As System.Windows.Forms.Label
    Friend WithEvents lblserial As System.Windows.Forms.Label
    Friend WithEvents lbltallas As System.Windows.Forms.Label
    Friend WithEvents txttip As System.Windows.Forms.TextBox
    Friend WithEvents txttip1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The accented character is legal in a Visual Basic identifier, so the name must be kept
    ''' byte-for-byte wherever a Handles clause or other code refers to it.
    ''' </summary>
    Friend WithEvents ExportarListadoHistóricoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblcolores As System.Windows.Forms.Label
    Friend WithEvents n1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nx2 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents nx1 As System.Windows.Forms.Label
    Friend WithEvents nx4 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents nx3 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents lbltrass1 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents ModificarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecolectorDeDatosVirtualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TerminalDeRecolecciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdministrarDatosRecolectadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level makes the field Private, so only code in this class can read or change
    ''' it, and like the other counters below it starts at zero.
    ''' </summary>
    Dim slrow1 As Integer
    Dim slrow2 As Integer
    Dim slrow3 As Integer
    ''' <summary>
    ''' Integer is a signed 32-bit type; with Visual Basic's default integer overflow checking,
    ''' pushing it past 2,147,483,647 raises an OverflowException instead of wrapping.
    ''' </summary>
    Dim ItemsImpresos As Integer
    Dim maximoTotal As Integer
    Dim page1 As Integer
    ''' <summary>
    ''' Nothing resets this field automatically between uses of the same form instance; it keeps its
    ''' last value until code assigns it again or a new form instance is created.
    ''' </summary>
    Dim recuperado As Integer

End Class
