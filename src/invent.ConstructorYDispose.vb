Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports PrtFiscal_DevPrSeInst

Partial Public Class invent
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Private dbtemp As New DataGridView
    Private imagenfile As New System.Text.StringBuilder

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form sobrescribe a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer created none; release it only when disposing,
        ' never from the finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call releases the form's own window handle.
        MyBase.Dispose(disposing)
    End Sub

End Class
