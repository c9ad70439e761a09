' Designer-side part of the form etiquet: the constructor builds its controls, Dispose releases
' them, and the fields hold state for the rest of the class.
Imports System.Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class etiquet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first so the controls exist before other code uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when no container-owned components were added, so this check
        ' prevents a null call.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'declaracion
    Dim lineamaxima As Integer
    Dim final As Boolean
    Dim slrow As Integer
    Dim UNO As Short = 0
    ''' <summary>
    ''' evenezuela begins as an empty builder, so appends need no null check.
    ''' </summary>
    Dim evenezuela As StringBuilder = New StringBuilder
    Private Const Vcmts As Double = 37.795275591
    Private Const Vinch As Double = 0.393700787
    Private Const lettersize As Double = 207.87
End Class
