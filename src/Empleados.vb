' Declares part of the empleados form: control fields that its own methods can handle events for,
' plus counters that live as long as the form instance, with imports for MySQL access, printing
' and PDF output.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports iTextSharp.text
Imports iTextSharp.text.pdf
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class empleados
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class handle these controls' events through Handles clauses;
    ''' each field stays Nothing until a control instance is assigned to it.
    ''' </summary>
    Friend WithEvents ndiasbonoB As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbltotvalor1 As System.Windows.Forms.Label
    Friend WithEvents lbltotvalor2 As System.Windows.Forms.Label
    Friend WithEvents lbltotvalor9 As System.Windows.Forms.Label
    Friend WithEvents lbltotvalor3 As System.Windows.Forms.Label
    Friend WithEvents lbltotvalor8 As System.Windows.Forms.Label
    Friend WithEvents lbltotvalor7 As System.Windows.Forms.Label
    Friend WithEvents lbltotvalor6 As System.Windows.Forms.Label
    Friend WithEvents lbltotvalor5 As System.Windows.Forms.Label
    Friend WithEvents lbltotvalor4 As System.Windows.Forms.Label
    Friend WithEvents btnimprimirrecibo As System.Windows.Forms.Button
    Friend WithEvents lbltdeduc As System.Windows.Forms.Label
    Friend WithEvents lbltcargos As System.Windows.Forms.Label
    Friend WithEvents ImprimirListaDeEmpeadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarListaDeEmpleadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Dim at class level makes these private per-instance fields that start at zero and keep their
    ''' values between event handler calls; the two Short fields only hold -32768 to 32767.
    ''' </summary>
    Dim nuevo As Short
    Dim nuevosueldo As Short
    Dim slrow As Integer
    Dim slrow1 As Integer
    Dim slrow2 As Integer
    Dim slrow3 As Integer
    Dim ItemsImpresos As Integer
    Dim maximoTotal As Integer
    Dim page1 As Integer

End Class
