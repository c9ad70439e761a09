<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class main
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, and other managed objects
        ' must not be touched, so only the base class runs. components stays Nothing if no
        ' designer component was added to the container.
        If disposing AndAlso components IsNot Nothing Then
            ' This disposes only what was added to the components container. Child controls in the
            ' Controls collection are disposed by the base Form.Dispose call below.
            components.Dispose()
        End If
        ' This must run on both paths, even when disposing is False, so the base Form releases its
        ' window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

#Region "  Inicializar  "
#End Region

    ''' <summary>
    ''' With Just My Code enabled, the debugger steps over this constructor. Every WithEvents
    ''' control field stays Nothing until InitializeComponent returns, so no control may be used
    ''' before this call.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
