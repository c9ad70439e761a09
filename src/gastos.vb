' Partial Windows Forms class holding the designer-managed parts of the gastos form: control
' declarations, the component container and form-level working fields. The constructor builds the
' controls through InitializeComponent, and Dispose tears down the component container before
' handing off to the base form.
Imports System.Data.Sql
Imports System.Text
Imports MySql.Data.MySqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Drawing.Printing
Imports System.Threading.Thread
Imports iTextSharp.text.pdf.PdfWriter

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class gastos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal and only when the container exists;
        ' the finalizer path passes False and skips them.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in every case, including when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents EditarGastoServicioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbtipodoc As System.Windows.Forms.ComboBox
    Friend WithEvents cmbcaracteristicas As System.Windows.Forms.ComboBox
    Friend WithEvents cmbcondicion As System.Windows.Forms.ComboBox
    Friend WithEvents lblcara As System.Windows.Forms.Label
    Friend WithEvents lbleltipo As System.Windows.Forms.Label
    Friend WithEvents lblcondicion As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbli4 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtbase4 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lbltpagado As System.Windows.Forms.Label
    Friend WithEvents EjecutarUnaVerificaciónDeReferenciasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Dim cory, corx As Integer
    Dim ItemsImpresos As Integer
    Dim maximoTotal As Integer

    ''' <summary>
    ''' Visual Basic array bounds are inclusive, so this holds four Doubles, indexes 0 to 3.
    ''' </summary>
    Dim sumas(3) As Double

    Dim page1 As Integer
    Dim slrow As Integer
    Dim slrow1 As Integer

    Dim lastprov As New StringBuilder

    Dim Crear As Integer

    ''' <summary>
    ''' Likewise, this holds five Doubles, indexes 0 to 4.
    ''' </summary>
    Dim localIva(4) As Double

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
