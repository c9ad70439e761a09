' Holds the designer-side half of the Emisiones form: the Windows Forms controls it shows, a few
' working fields, its constructor and its disposal. The constructor must run InitializeComponent
' before any control field is used, because until then those fields are Nothing. The working
' fields get their starting values from their initializers, which run before the constructor body.
' Dispose releases the designer's components container and then always hands off to the base Form.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets other code in the same assembly reach each control, and WithEvents means that
    ''' assigning a different control to one of these fields moves any Handles-bound event handlers
    ''' onto the new object.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Unlike MenuStrip1, mdev is a ContextMenuStrip, which stays hidden until it is opened for a
    ''' control it is attached to or shown from code.
    ''' </summary>
    Friend WithEvents mdev As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AgregarALaNotaDeCreditoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lusuario As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lequipo As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lbltable As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lhora As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lvence As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lfecha As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lextras As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lbltele As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbldiri As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblidcliente As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lbltipo As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lcondicion As System.Windows.Forms.Label
    Friend WithEvents lblcliente As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblvendedor As System.Windows.Forms.Label
    Friend WithEvents lserial As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents lctrl As System.Windows.Forms.Label
    Friend WithEvents ldateafec As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lafec As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblpedido As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ldoc As System.Windows.Forms.Label
    Friend WithEvents ltipo As System.Windows.Forms.Label
    Friend WithEvents lbltotalarticulos As System.Windows.Forms.Label
    Friend WithEvents lblcosto As System.Windows.Forms.Label
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Plock As System.Windows.Forms.Panel
    Friend WithEvents lbllinka As System.Windows.Forms.Label
    Friend WithEvents AnularDocumentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lbliva4 As System.Windows.Forms.Label
    Friend WithEvents lblotroimp As System.Windows.Forms.Label
    Friend WithEvents chkotros As System.Windows.Forms.CheckBox
    Friend WithEvents lblporser As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblprd As System.Windows.Forms.Label
    Friend WithEvents lbldesc1 As System.Windows.Forms.Label
    Friend WithEvents lblserv1 As System.Windows.Forms.Label
    Friend WithEvents chkservicio As System.Windows.Forms.CheckBox
    Friend WithEvents lblsub As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblbases As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbldescribeiva As System.Windows.Forms.Label
    Friend WithEvents lblIva1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblexento As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblpropinas As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents lbldetallepago As System.Windows.Forms.Label
    Friend WithEvents lblpgo As System.Windows.Forms.Label
    Friend WithEvents lblespecial As System.Windows.Forms.Label
    Friend WithEvents lblretenislr As System.Windows.Forms.Label
    Friend WithEvents lblreteniva As System.Windows.Forms.Label
    Friend WithEvents lblotros As System.Windows.Forms.Label

    ''' <summary>
    ''' Both row fields are Integers that start at 0 until some code assigns them.
    ''' </summary>
    Dim slrow1, slrow2 As Integer
    ''' <summary>
    ''' All three Double fields start at 0.0, so any total built up in them begins from zero for
    ''' each new instance of the form.
    ''' </summary>
    Dim totalfact, totalpag, CostoContornos As Double
    ''' <summary>
    ''' As New makes this field initializer run before the constructor body, so the Prod_listados
    ''' instance already exists before InitializeComponent creates any control, and the same
    ''' instance is kept for the form's lifetime unless the field is reassigned.
    ''' </summary>
    Dim esther As New Prod_listados
    ''' <summary>
    ''' motivoNota starts at 1 rather than at the Integer default of 0.
    ''' </summary>
    Dim motivoNota As Integer = 1

    ''' <summary>
    ''' InitializeComponent has to come first here, because every control field above is Nothing
    ''' until it runs, and touching one earlier throws a NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the components container
        ' throws, so the base Form still releases its own resources.
        Try
            ' disposing is False on the finalizer path, where other managed objects may already be
            ' gone, so the container is disposed only on an explicit Dispose call. components
            ' stays Nothing when no container-owned components were added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing disposing through lets Form make the same explicit-versus-finalizer
            ' distinction for its own resources.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
