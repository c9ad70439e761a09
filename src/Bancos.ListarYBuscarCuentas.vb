' Loads the accounts in the banco table into the db1 grid with a summed balance, and loads one
' chosen account into the edit fields. Click and key handlers on db1 keep slrow current; a
' double-click or Enter runs laccion1, which passes that row's hidden ID column to FindBank and
' picks a tab by its result. FindBank fills the detail controls, closes the connection and then
' runs BuscarHistorico_Migrar and LeerConcilia(3), or calls Localclear when no account matches.
' Both queries reuse the form-level myData, myCommand and myAdapter, and open and close CoN
' through ConectaLe and CN_Close. The new-account handler locks the grid and clears the fields,
' then enables save and cancel.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Partial Public Class Bancos
    Inherits System.Windows.Forms.Form

    Private Sub Bancos_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Label2.Text = "Total Saldo en Cuentas " & Mone.ToString
        lblsaldoin.Text = "Saldo Inicial " & Mone.ToString
        '-----------------------------------------------------------------------------------
        lbldatoscuenta.BackColor = MyColorDordaBex
        Label5.BackColor = MyColorDordaBex
        '-----------------------------------------------------------------------------------
        Label25.Text = "Saldo Actual " & Mone.ToString
        tbl1.RowStyles(0).Height = 87
        ' The Boolean result is ignored, so the form still opens with an empty grid and zeroed
        ' counters when the load fails.
        ListarBancos()
        ' Nothing in this load handler turns btnendososlip back on once it is disabled here.
        If Pfiscal = False Then
            btnendososlip.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Columns are removed and re-added on every call, so repeated calls rebuild the grid instead
    ''' of stacking columns. Returns True only when at least one row was read; a failed connection,
    ''' an empty table or an exception gives False.
    ''' </summary>
    Friend Function ListarBancos() As Boolean
        db1.Rows.Clear()
        db1.Columns.Clear()
        db1.Columns.Add(0, "Banco")
        db1.Columns.Add(1, "Cuenta")
        db1.Columns.Add(2, "Saldo " & Mone.ToString)
        db1.Columns.Add(3, "Tipo")
        db1.Columns.Add(4, "Titular")
        db1.Columns.Add(5, "ID")
        db1.Columns(0).Width = 200
        db1.Columns(1).Width = 200
        db1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Counters and the account caption are reset before connecting, so any failed load leaves
        ' zeros and an empty caption.
        lbltncuentas.Text = 0
        lbltotalcuentas.Text = 0
        lbldatoscuenta.Text = ""
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Return False
        Else
            myData = New DataTable
            myCommand.Connection = CoN
            myCommand.CommandText = "select bid, bcuenta, bbanco, btitular, btipo, btotal " & _
                                    " from banco " & _
                                    "order by bbanco ASC; "
            ' w is declared outside the loop because its value after the loop is used as the
            ' account count.
            Dim w As Integer
            Dim nad, tottot As Double
            Try
                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(myData)
                If myData.Rows.Count > 0 Then
                    For w = 0 To myData.Rows.Count - 1
                        nad = 0
                        ' A btotal that is not numeric adds 0 to the total, but the account is
                        ' still listed.
                        If IsNumeric(myData.Rows(w).Item("btotal").ToString) Then
                            ' With decTot = 2, a btotal of 1234.567 becomes 1234.57 and is shown
                            ' as 1,234.57.
                            nad = Math.Round(CDbl(Reemplazardecimales(myData.Rows(w).Item("btotal").ToString)), decTot)
                        End If
                        tottot = tottot + nad
                        ' Column 5 holds bid; laccion1 reads it to find the account.
                        db1.Rows.Add(myData.Rows(w).Item("bbanco").ToString, myData.Rows(w).Item("bcuenta").ToString.ToUpper, Format(nad, "#,##0.00"), myData.Rows(w).Item("btipo").ToString, myData.Rows(w).Item("btitular").ToString, Val(myData.Rows(w).Item("bid").ToString))
                    Next
                    ' After For w = 0 To Count - 1 finishes, w is one past the last index; with 3
                    ' rows it ends at 3, the row count.
                    lbltncuentas.Text = w
                    lbltotalcuentas.Text = Format(tottot, "#,##0.00")
                    CN_Close(CoN)
                    Return True
                Else
                    CN_Close(CoN)
                    Return False
                End If
            Catch ex As Exception
                CN_Close(CoN)
                Return False
            End Try
        End If
    End Function

    Private Sub db1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.RowCount = 0 Then
            Exit Sub
        End If
        ' slrow is the row that laccion1 later opens, so click, cell-click and key-down all
        ' refresh it.
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyDown
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        ' Opens the row stored in slrow by the click handlers, not a row taken from this event.
        laccion1()
    End Sub

    Private Sub db1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles db1.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            If db1.Rows.Count = 0 Then
                Exit Sub
            Else
                laccion1()
            End If
        End If
    End Sub

    Private Sub laccion1()
        If FindBank(db1.Item(5, slrow).Value) Then
            TabControl1.SelectTab(1)
            tledit.Enabled = True
        Else
            TabControl1.SelectTab(0)
            tledit.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the bid row is found. A bfind of 0 leaves through Exit Function with
    ''' the default False and touches neither the fields nor the connection.
    ''' </summary>
    Public Function FindBank(ByVal bfind As Integer) As Boolean
        If bfind = 0 Then
            Exit Function
        End If
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Return False
        Else
            myData = New DataTable
            myCommand.Connection = CoN
            myCommand.CommandText = "select * from banco where bid='" & bfind & "';"
            Try
                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(myData)
                If myData.Rows.Count = 0 Then
                    Localclear()
                    CN_Close(CoN)
                    Return False
                Else
                    ' Fields are upper-cased as they are loaded.
                    lblidcuenta.Text = Val(myData.Rows(0).Item("bID").ToString)
                    txtnc.Text = myData.Rows(0).Item("bcuenta").ToString.ToUpper
                    txtbc.Text = myData.Rows(0).Item("bbanco").ToString.ToUpper
                    txttipo.Text = myData.Rows(0).Item("btipo").ToString.ToUpper
                    txttitul.Text = myData.Rows(0).Item("btitular").ToString.ToUpper
                    ' If CDbl cannot parse btotal, the Catch clears the fields and returns False.
                    txtdisponible.Text = Format(CDbl(Reemplazardecimales(myData.Rows(0).Item("btotal").ToString)), "#,##0.00")
                    txtobserva.Text = myData.Rows(0).Item("botros").ToString.ToUpper
                    nu1.Value = Val(myData.Rows(0).Item("blineas").ToString.ToUpper)
                    lbldatoscuenta.Text = "Cuenta " & txtbc.Text & " " & txttipo.Text & " " & txtnc.Text
                    tledit.Enabled = True
                    tldelete.Enabled = True
                    tbl1.Enabled = True
                    ' CoN is closed before the follow-up calls. If either of them throws, the
                    ' Catch clears the fields, closes CoN again and returns False.
                    CN_Close(CoN)
                    BuscarHistorico_Migrar(lblidcuenta.Text, main.lblfecaja.Text)
                    LeerConcilia(3)
                    Return True
                End If
            Catch ex As Exception
                Localclear()
                CN_Close(CoN)
                Return False
            End Try
        End If
    End Function

    Private Sub db2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles db2.Click
        If db2.Rows.Count = 0 Then
            Exit Sub
        End If
        ' The second grid keeps its own index, slrow1, apart from db1's slrow.
        slrow1 = db2.CurrentRow.Index
        laccion2()
    End Sub

    Private Sub db2_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db2.KeyUp
        If db2.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow1 = db2.CurrentRow.Index
        laccion2()
    End Sub

    Private Sub laccion2()
        If db2.Rows.Count = 0 Then
            Exit Sub
        End If
        tleditc.Enabled = True
        tlcremove.Enabled = True
    End Sub

    ''' <summary>
    ''' Localclear also empties the txttipo list, so whatever runs after it must add the type
    ''' choices again, as the new-account handler does.
    ''' </summary>
    Public Sub Localclear()
        lblidcuenta.Text = 0
        txtnc.Text = ""
        txtbc.Text = ""
        txttipo.Text = ""
        txttipo.Items.Clear()
        txttitul.Text = ""
        txtdisponible.Text = 0
        txtobserva.Text = ""
        nu1.Value = 1
        lbldatoscuenta.Text = "Conciliación No especifica"
    End Sub

    Private Sub button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlnuevo.Click
        ' An enabled save button means an entry is already open, so a second new-account request
        ' is ignored.
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        db1.Enabled = False
        tbl1.Enabled = False
        tlnuevo.Enabled = False
        tledit.Enabled = False
        tldelete.Enabled = False
        cmdsalvar.Enabled = True
        cmdcancel.Enabled = True
        Localclear()
        BloqCta(True)
        txttipo.Items.Clear()
        ' The type choices are added again because Localclear has just cleared them.
        txttipo.Items.Add(UCase("Corriente"))
        txttipo.Items.Add(UCase("Ahorro"))
        ToCrear = 1
        txtnc.Focus()
    End Sub

End Class
