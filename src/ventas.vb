' Declares fields of the ventas form, a Windows Forms Form whose class is split across partial
' files. The first group holds WithEvents references to its menu items, toolbar buttons, layout
' panels, labels, check boxes, a context menu and a tooltip. The second group holds private
' working state. The Imports give every member written in this file access to printing, threading,
' the MySQL, SQL Server and OleDb data providers, iTextSharp and several device interop
' namespaces.
Imports System.Drawing.Printing
Imports System.Threading
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Math
Imports System.ComponentModel
Imports iTextSharp
Imports Interop.EpsonFPHostControlX
Imports TfhkaNet
Imports PrtFiscal_DevPrSeInst
Imports TFHKADIR
Imports AxTFHKADIR
Imports AxInterop.TM_FISCAL


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, any Handles clause that names one of them follows the
    ''' object the field holds, so assigning a new control to the field moves its handlers to that
    ''' control.
    ''' </summary>
    Friend WithEvents tlmov7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlmov8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlmov9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlmov10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlleft As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlcontorno As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlquitar1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlquitartodo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlmsgkit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tl2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblbases As System.Windows.Forms.Label
    Friend WithEvents lbllaotr As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lbldescribeiva As System.Windows.Forms.Label
    Friend WithEvents lbllaotra As System.Windows.Forms.Label
    Friend WithEvents lblIva1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblexento As System.Windows.Forms.Label
    Friend WithEvents lblsub As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lbliva4 As System.Windows.Forms.Label
    Friend WithEvents lblotroimp As System.Windows.Forms.Label
    Friend WithEvents chkotros As System.Windows.Forms.CheckBox
    Friend WithEvents lblporser As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblprd As System.Windows.Forms.Label
    Friend WithEvents lbldesc1 As System.Windows.Forms.Label
    Friend WithEvents lblserv1 As System.Windows.Forms.Label
    Friend WithEvents chkservicio As System.Windows.Forms.CheckBox
    Friend WithEvents lbltotalVenta As System.Windows.Forms.Label
    Friend WithEvents lbltablecontrolB As System.Windows.Forms.Label
    Friend WithEvents cmove As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuitarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblambitoservicio As System.Windows.Forms.Label
    Friend WithEvents lblmidesc As System.Windows.Forms.Label
    Friend WithEvents lblmiserv As System.Windows.Forms.Label
    Friend WithEvents lblcupnro As System.Windows.Forms.Label
    Friend WithEvents EliminarEstaPosibleVentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblotracambia As System.Windows.Forms.Label
    Friend WithEvents tpl1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblretiroefec As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblpropinaV As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim inside a class body declares a Private field, so these are visible only inside ventas,
    ''' unlike the Friend field PorIrme.
    ''' </summary>
    Dim NbotonesA As Integer
    ''' <summary>
    ''' BotonA and BotonB are declared without bounds, so they are Nothing until a ReDim or an
    ''' assignment gives them elements, and indexing them before then throws NullReferenceException.
    ''' </summary>
    Dim BotonA() As Button
    Dim TipoButtonA As Button
    Dim NbotonesB As Integer
    Dim BotonB() As Button
    Dim TipoButtonB As Button
    Dim Areservar As Integer
    ''' <summary>
    ''' Boolean fields start False and numeric fields start at 0 each time a ventas instance is
    ''' created.
    ''' </summary>
    Dim Isdelivery As Boolean
    Dim slrow As Integer
    Dim editandoPrecio As Boolean
    ''' <summary>
    ''' Reserves and frees the stock of the lines sold, for the whole life of the form.
    ''' </summary>
    Dim pro As New stock
    Dim inEdit As Boolean
    ''' <summary>
    ''' This field is a Short rather than an Integer, so it holds only -32768 to 32767, and checked
    ''' arithmetic past that range throws OverflowException.
    ''' </summary>
    Dim elan As Short
    ''' <summary>
    ''' Friend lets any code in the same assembly, such as other forms, read and write this value.
    ''' </summary>
    Friend PorIrme As Integer
    Dim ola As Integer
    Dim iPrecio1 As Double
    Dim iPrecio2 As Double
    ''' <summary>
    ''' Double arithmetic on these amounts rounds in binary, so a value such as 0.1 is not stored
    ''' exactly and sums can drift by tiny fractions.
    ''' </summary>
    Dim CostoContornos As Double
    ''' <summary>
    ''' The totals of the ten accounts of the place. A ReDim without Preserve resets every element
    ''' to 0.
    ''' </summary>
    Dim cuentasAct(9) As Double
    Dim Cuentaestoy As Integer
    Dim whe1 As Integer
    Dim Lacostra As Integer

    Dim detch As Integer


End Class
