Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Net.Mime

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Field initializers run before the constructor body, so these three values, including the new
    ''' Prod_listados instance, exist before InitializeComponent runs. Each form instance gets its
    ''' own esther.
    ''' </summary>
    Dim nlimit As Integer = 0
    Dim esther As New Prod_listados()
    ''' <summary>
    ''' This starts as False on every new instance of the form.
    ''' </summary>
    Dim sipalivvoscobro As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run before any code touches the controls, because every WithEvents
    ''' field is Nothing until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when the finalizer calls this, and other managed objects may already
        ' be finalized then, so the container is only touched on an explicit Dispose. components
        ' stays Nothing if the designer never created a container, hence the null check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This always runs, so the base form still releases its window handle and child controls
        ' even when components is Nothing or disposing is False.
        MyBase.Dispose(disposing)
    End Sub

End Class
