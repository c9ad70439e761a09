' Small dialog that picks a date or a year, starting from the date text in main.lblfecaja.
' Selfechas sets the mode and the display format. In mode 0 the button stores the chosen year in
' the Tag of the product-movements menu item of invent, then closes the dialog.
Imports System.Data.OleDb
Imports System.Data.Sql
Imports System.Data.SqlClient

Imports MySql.Data.MySqlClient

Public Class selectdate
    ''' <summary>
    ''' ilrep starts at 0, so even without a call to Selfechas the button writes the year.
    ''' </summary>
    Dim ilrep As Integer
    Private Sub selectdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        date1.Value = main.lblfecaja.Text
    End Sub

    Friend Sub Selfechas(ByVal opt As Integer, ByVal etip As Integer)
        ilrep = opt
        If etip = 0 Then
            date1.CustomFormat = "yyyy"
        Else
            date1.CustomFormat = "dd/MM/yyyy"
        End If
        If ilrep = 0 Then
            Me.Text = "Movimiento de producto del Año"
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ilrep = 0 Then
            invent.mnuVerMovimientosDelProductoSel.Tag = date1.Value.Year
        End If
        Me.Close()
        Me.Dispose()
    End Sub
End Class
