Imports MySql.Data.MySqlClient
Partial Public Class compras
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    ''' <summary>
    ''' Upper bound 8 gives nine slots, indices 0 to 8.
    ''' </summary>
    Dim SUMASt() As Double = New Double(8) {}
    Dim PrEdit As Boolean = False
    Dim edondition As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skipped when called from the finalizer, or when the designer created no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
