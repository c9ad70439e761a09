' Lists suppliers in a grid, loads one supplier into the edit fields, and opens a blank form for a
' new supplier. ListaProveedores fills the grid, either in full or filtered by a name prefix.
' FindProvee looks up a single record by ID or by RIF without dashes. It copies that record into
' the controls through CtrlClear(True) and then hands its ID to MisComprasProd. The query methods
' all reuse the shared myCommand, myAdapter, myData and CoN objects, and each call replaces myData
' with its own result. Whether cmdsaLVAR is enabled acts as the "editing in progress" flag, and it
' decides whether the form may close.
Option Explicit On
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Math
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Drawing.Printing
Imports System.Drawing

Partial Public Class proveedor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Close raises FormClosing, which cancels while an edit is in progress. Dispose only runs when
    ''' no edit is pending, so an open edit keeps the form alive.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        If cmdsaLVAR.Enabled = False Then Me.Dispose()
    End Sub
    ''' <summary>
    ''' An enabled save button means unsaved work. Closing is cancelled in that state, for the menu
    ''' item and the window's close button alike.
    ''' </summary>
    Private Sub proveedor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If cmdsaLVAR.Enabled = False Then
            e.Cancel = False
        Else
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' The grid is filled first with no filter, then the labels get the currency suffix held in
    ''' Mone and the country's tax-ID caption held in IDpais.
    ''' </summary>
    Private Sub frmbase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListaProveedores("")
        Label47.BackColor = MyColorDordaBex
        Label113.BackColor = MyColorDordaBex
        Label14.BackColor = MyColorDordaBex
        Label17.BackColor = MyColorDordaBex
        Label1.Text = IDpais.ToString
        Location = New Point(6, 8)
        Label53.Text = "Total Pagado " & Mone.ToString
        Label51.Text = "Total Documentos " & Mone.ToString
        label48.Text = "Total Deuda Actual " & Mone.ToString
        Label19.Text = "Saldo a Favor " & Mone.ToString
        Label13.Text = "Total Deuda Actual " & Mone.ToString
        ' The first two characters of the cash date are replaced with "01". If lblfecaja begins
        ' with a two-digit day, date1 becomes the first day of that month, and date2 takes the
        ' cash date itself.
        date1.Value = CDate("01" + Mid(main.lblfecaja.Text, 3))
        date2.Value = CDate(main.lblfecaja.Text)
        Label28.Text = "Total Documentos " & Mone.ToString
        Label29.Text = "Total Pagado " & Mone.ToString
    End Sub
    ''' <summary>
    ''' Does nothing if an edit is already open, so a half-entered record is not wiped.
    ''' </summary>
    Private Sub NuevoProveedorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoProveedorToolStripMenuItem.Click
        If cmdsaLVAR.Enabled = True Then Exit Sub
        Pcrea = 0
        cmdsaLVAR.Enabled = True
        cmdcancel.Enabled = True
        ' Fields are unlocked and emptied, and lblid is reset to 0, before the data tab is shown
        ' for entry.
        BloqCtrl(False)
        CtrlClear(False)
        lblfact.Text = 0
        TabControl1.SelectTab(1)
        txtrif.Focus()
    End Sub
    ''' <summary>
    ''' Passing True makes the supplier text boxes read-only and False makes them editable. The
    ''' buttons and labels are left unchanged.
    ''' </summary>
    Private Sub BloqCtrl(ByVal truep As Boolean)
        txtdescribe.ReadOnly = truep
        txtrif.ReadOnly = truep
        txtdir.ReadOnly = truep
        txttel.ReadOnly = truep
        txtcorreo.ReadOnly = truep
        txtobserva.ReadOnly = truep
        txtotros.ReadOnly = truep
        txtweb.ReadOnly = truep
        txtvendedor.ReadOnly = truep
        txtimport.ReadOnly = truep
        txtncuenta.ReadOnly = truep
        txtbanco.ReadOnly = truep
        txtbancod.ReadOnly = truep
    End Sub
    ''' <summary>
    ''' False resets the fields and the ID, debt and balance labels to empty or 0. True copies row 0
    ''' of the shared myData into the controls, so myData must already hold at least one supplier
    ''' row.
    ''' </summary>
    Private Sub CtrlClear(ByVal truep As Boolean)
        If truep = False Then
            lblid.Text = 0
            txtdescribe.Clear()
            txtrif.Clear()
            txtdir.Clear()
            txttel.Clear()
            txtcorreo.Clear()
            txtobserva.Clear()
            txtotros.Clear()
            txtweb.Clear()
            txtvendedor.Clear()
            txtimport.Clear()
            txtncuenta.Clear()
            txtbanco.Clear()
            txtbancod.Clear()
            lbldeuda.Text = 0
            lblsaldo.Text = 0
            lblsaldoinf.Text = 0
        Else
            lblid.Text = myData.Rows(0).Item("sproid").ToString
            txtdescribe.Text = myData.Rows(0).Item("snombre").ToString
            txtrif.Text = myData.Rows(0).Item("srif").ToString
            txtdir.Text = myData.Rows(0).Item("sdireccion").ToString
            txttel.Text = myData.Rows(0).Item("stelefono").ToString
            txtcorreo.Text = myData.Rows(0).Item("scorreo").ToString
            txtobserva.Text = myData.Rows(0).Item("sobserva").ToString
            txtotros.Text = myData.Rows(0).Item("scorreo1").ToString
            txtweb.Text = myData.Rows(0).Item("spaginaweb").ToString
            txtvendedor.Text = myData.Rows(0).Item("svendedor").ToString
            txtimport.Text = myData.Rows(0).Item("otros").ToString
            txtncuenta.Text = myData.Rows(0).Item("scuenta1").ToString
            txtbanco.Text = myData.Rows(0).Item("sbanco1").ToString
            txtbancod.Text = myData.Rows(0).Item("svarios").ToString

            ' Non-numeric balances, after the decimal separator is adjusted, are shown as 0 and
            ' are not converted. This avoids a CDbl failure.
            If IsNumeric(Reemplazardecimales(myData.Rows(0).Item("ssaldoa").ToString)) = True Then
                lblsaldo.Text = My_Formati(CDbl(Reemplazardecimales(myData.Rows(0).Item("ssaldoa").ToString)), decTot, 1)
            Else
                lblsaldo.Text = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' The integer ID is passed to FindProvee's string parameter with its default opt1 of 0, so the
    ''' match is on sproid. The data tab is shown only when a record was found.
    ''' </summary>
    Public Function localshets(ByVal iduno As Integer) As Boolean
        If FindProvee(iduno) = True Then
            TabControl1.SelectTab(1)
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' With opt1 = 0 the key is matched against sproid, and any other value matches RIF with its
    ''' dashes removed. The caller must pass the RIF without dashes, as the grid shows it.
    ''' </summary>
    Public Function FindProvee(ByVal bfind As String, Optional ByVal opt1 As Short = 0) As Boolean
        ' An empty key leaves the function without setting a result, so it returns False.
        If bfind = "" Then Exit Function
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return False

        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.Parameters.Clear()
        If opt1 = 0 Then
            myCommand.CommandText = "select * from proveedores where sproid = @bfind;"
        Else
            myCommand.CommandText = "select * from proveedores where replace(srif,'-','') = @bfind;"
        End If
        myCommand.Parameters.AddWithValue("@bfind", bfind)
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            ' When no row matches, the form is cleared so that an earlier supplier's data is not
            ' left on screen.
            If myData.Rows.Count = 0 Then
                CN_Close(CoN)
                CtrlClear(False)
                Return False
            End If
            ' CtrlClear(True) has to run before MisComprasProd, because that call reads the ID
            ' that CtrlClear has just written to lblid.
            CtrlClear(True)
            CN_Close(CoN)
            MisComprasProd(lblid.Text)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            CtrlClear(False)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' An empty dinu lists every supplier. Any other value is used as a name prefix: for example,
    ''' "Ac" becomes the LIKE pattern "Ac%", which matches names starting with "Ac". Results are
    ''' sorted by name.
    ''' </summary>
    Private Sub ListaProveedores(ByVal dinu As String)
        ' The columns are rebuilt on every call, so the captions pick up the current Mone and
        ' IDpais.
        db1.Columns.Clear()
        db1.Columns.Add(0, "ID")
        db1.Columns.Add(1, "Nombre de Empresa / Proveedor")
        db1.Columns.Add(2, IDpais.ToString)
        db1.Columns.Add(3, "Teléfono")
        db1.Columns.Add(4, "Dirección")
        db1.Columns.Add(5, "Saldo a Favor" & Mone.ToString)
        db1.Columns.Add(6, "Email")
        db1.Columns.Add(7, "Cuenta")
        db1.Columns.Add(8, "Banco")
        db1.Columns.Add(9, "Deuda Actual " & Mone.ToString)
        db1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(0).Width = 40
        db1.Columns(1).Width = 300
        db1.Columns(2).Width = 90
        db1.Columns(3).Width = 150
        ' If the connection fails, the grid keeps its new empty columns and the method returns
        ' without any message.
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Sub

        Try
            myData = New DataTable
            myCommand.Connection = CoN
            myCommand.Parameters.Clear()
            If dinu = "" Then
                myCommand.CommandText = "select sproid, snombre, srif, stelefono, sdireccion,ssaldoa, scorreo, scuenta1, sbanco1 from proveedores order by snombre asc;"
            Else
                myCommand.CommandText = "select sproid, snombre, srif, stelefono, sdireccion,ssaldoa, scorreo, scuenta1, sbanco1 from proveedores where snombre like @dinu order by snombre asc;"
                myCommand.Parameters.AddWithValue("@dinu", dinu & "%")
            End If
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            ' An empty result still clears the old rows, so a failed filter never shows stale
            ' suppliers.
            If myData.Rows.Count = 0 Then
                db1.Rows.Clear()
                lblproveed.Text = "No se han definido Proveedores Aun"
                CN_Close(CoN)
                Exit Sub
            End If
            db1.Rows.Clear()
            Dim r As Integer
            Dim dTot2 As Double
            For r = 0 To myData.Rows.Count - 1
                dTot2 = 0
                ' The decimal separator is adjusted with Reemplazardecimales before the numeric
                ' test. Values that still fail the test are shown as 0.
                If IsNumeric(Reemplazardecimales(myData.Rows(r).Item("ssaldoa").ToString)) = True Then dTot2 = CDbl(Reemplazardecimales(myData.Rows(r).Item("ssaldoa").ToString))
                ' Names and RIFs are shown in upper case, and dashes are removed from RIFs to
                ' match FindProvee's RIF lookup. The last column always holds the text
                ' "Consultar", not a debt amount.
                db1.Rows.Add(myData.Rows(r).Item("sproid").ToString, myData.Rows(r).Item("snombre").ToString.ToUpper, Replace(Trim(myData.Rows(r).Item("srif").ToString.ToUpper), "-", ""), myData.Rows(r).Item("stelefono").ToString, myData.Rows(r).Item("sdireccion").ToString, My_Formati(dTot2, decTot, 1), myData.Rows(r).Item("scorreo").ToString, myData.Rows(r).Item("scuenta1").ToString, myData.Rows(r).Item("sbanco1").ToString, "Consultar")
            Next
            lblproveed.Text = "Proveedores Listados " & db1.RowCount
            CN_Close(CoN)
        Catch ex As Exception
            ' On any error the grid keeps whatever rows were added before the failure, and only
            ' the status label reports the error.
            lblproveed.Text = "¡Ha ocurrido un Error al listar los proveedores!"
            CN_Close(CoN)
        End Try
    End Sub
End Class
