' Loads a recipe's header, its formula components and the products in production from the database
' into this form's labels and grids, and supplies the code-to-text lookups those grids use. Each
' loader opens the connection with ConectaLe and reuses the shared myCommand, myAdapter and CoN
' objects. Each one also replaces the shared myData with a new DataTable, so the table left behind
' belongs to the last loader called. The connection is closed with CN_Close on both the success
' and exception paths. The grid loaders rebuild their columns and clear rows before connecting, so
' a failed connection leaves headers with no rows. The cancel handler restores button state and
' either clears the form or reloads the current record.
Partial Public Class Produce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the formula_list row whose flid equals flcode and shows its name, estimated time and
    ''' final quantity; it returns without touching the labels if ConectaLe fails.
    ''' </summary>
    Sub GetNameReceta(ByVal flcode As Integer)
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Exit Sub
        Dim myNameR() As String
        myData = New DataTable : myCommand.Connection = CoN
        Try
            myCommand.CommandText = "select flnombre,fltime,flfinalqty from formula_list where flid=" & flcode & ";" : myAdapter.SelectCommand = myCommand : myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                ' flnombre may hold several '|'-separated parts and only the first is shown, e.g.
                ' 'Pan|extra' displays 'Pan'.
                myNameR = Split(myData.Rows(0)("flnombre").ToString, "|")
                Me.lblnamereceta.Text = myNameR(0)
                ' Val reads only the leading number, so '12.5 h' shows 12.5 and non-numeric text
                ' shows 0.
                Me.lbltimestimated.Text = Val(myData.Rows(0)("fltime").ToString)
                Me.lblqtyfinal.Text = Reemplazardecimales(myData.Rows(0)("flfinalqty").ToString())
                CN_Close(CoN)
            Else
                Me.lblnamereceta.Text = ""
                Me.lbltimestimated.Text = ""
                ' The Integer 0 becomes the text '0' when assigned.
                Me.lblqtyfinal.Text = 0
                CN_Close(CoN)
                Exit Sub
            End If
        Catch ex As Exception
            ' On an exception only name and time are blanked; lblqtyfinal keeps whatever it showed
            ' before.
            CN_Close(CoN)
            Me.lblnamereceta.Text = ""
            Me.lbltimestimated.Text = ""
        End Try
    End Sub
    ''' <summary>
    ''' Fills dbcomproduce with the produce_prd rows whose pxidlist equals nrr, sorted by product
    ''' name, and totals their quantities and costs into the summary labels.
    ''' </summary>
    Private Sub ListarProductsInProcess(ByVal nrr As Integer)
        Dim mqty, mtotal As Double
        Me.dbcomproduce.Columns.Clear()
        Me.dbcomproduce.Columns.Add(0, "Código") : Me.dbcomproduce.Columns.Add(1, "Producto") : Me.dbcomproduce.Columns.Add(2, "Cantidad")
        Me.dbcomproduce.Columns.Add(3, "Medida") : Me.dbcomproduce.Columns.Add(4, "Costo " & Mone.ToString)
        Me.dbcomproduce.Columns.Add(5, "T. Costo " & Mone.ToString) : Me.dbcomproduce.Columns.Add(6, "Tipo") : Me.dbcomproduce.Columns.Add(7, "Check")
        Me.dbcomproduce.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dbcomproduce.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dbcomproduce.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dbcomproduce.Columns(0).Width = 100 : Me.dbcomproduce.Columns(1).Width = 200 : Me.dbcomproduce.Columns(2).Width = 100
        ' Placeholder texts and a zero Tag are set before connecting, so they remain if the
        ' connection fails or the query throws.
        Me.dbcomproduce.Rows.Clear() : Me.lbllistar.Text = "Sin componentes" : Me.lblmedidas.Text = "Sin Cantidades" : Me.lblmedidas.Tag = 0
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Exit Sub
        Try
            myData = New DataTable : myCommand.Connection = CoN
            myCommand.CommandText = "select * from produce_prd where pxidlist=" & nrr & " order by pxproducto asc;" : myAdapter.SelectCommand = myCommand : myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                For i = 0 To myData.Rows.Count - 1
                    ' Running sums over every row; e.g. quantities 2 and 3.5 with totals 10 and 7
                    ' give mqty 5.5 and mtotal 17.
                    mqty += Reemplazardecimales(myData.Rows(i)("pxqty").ToString) : mtotal += Reemplazardecimales(myData.Rows(i)("pxtotal").ToString)
                    ' Unit and type codes are turned into text here; unit codes go through
                    ' GetUniCodeStr, not DevMedidaSTR.
                    Me.dbcomproduce.Rows.Add(myData.Rows(i)("pxcode").ToString, _
                                             myData.Rows(i)("pxproducto").ToString.ToUpper, _
                                             CDbl(Reemplazardecimales(myData.Rows(i)("pxqty").ToString)), _
                                             GetUniCodeStr(Val(myData.Rows(i)("pxunidad").ToString)), _
                                             My_Formati(Reemplazardecimales(myData.Rows(i)("pxcostouni").ToString), decTot, 1), _
                                             My_Formati(Reemplazardecimales(myData.Rows(i)("pxtotal").ToString), decTot, 1), _
                                             DevProdoServStr(Val(myData.Rows(i)("pxtipoprod").ToString.ToUpper)), DevTipoProdSTR(myData.Rows(i)("pxcheck").ToString))
                Next
            End If
            ' Also runs when no rows match, giving 'Componentes 0', 'Cantidades usadas 0' and a
            ' zero cost label.
            Me.lbllistar.Text = "Componentes " & myData.Rows.Count
            ' Tag holds the raw quantity sum as a number, e.g. 5.5, separate from the label text.
            Me.lblmedidas.Text = "Cantidades usadas " & mqty : Me.lblmedidas.Tag = mqty
            Me.lblcostosactuales.Text = My_Formati(mtotal, decTot, 1)
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub
    ''' <summary>
    ''' Same layout as ListarProductsInProcess but over every produce_prd row, with no pxidlist
    ''' filter.
    ''' </summary>
    Private Sub ListarAllProductOnProcess()
        Dim mqty, mtotal As Double
        Me.dbfinalpr.Columns.Clear()
        Me.dbfinalpr.Columns.Add(0, "Código") : Me.dbfinalpr.Columns.Add(1, "Producto") : Me.dbfinalpr.Columns.Add(2, "Cantidad")
        Me.dbfinalpr.Columns.Add(3, "Medida") : Me.dbfinalpr.Columns.Add(4, "Costo " & Mone.ToString)
        Me.dbfinalpr.Columns.Add(5, "T. Costo " & Mone.ToString) : Me.dbfinalpr.Columns.Add(6, "Tipo") : Me.dbfinalpr.Columns.Add(7, "Check")
        Me.dbfinalpr.Columns.Add(8, "Producción")
        Me.dbfinalpr.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dbfinalpr.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dbfinalpr.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dbfinalpr.Columns(0).Width = 100 : Me.dbfinalpr.Columns(1).Width = 200 : Me.dbfinalpr.Columns(2).Width = 100
        Me.dbfinalpr.Rows.Clear() : lblprodprocc.Text = "Ningún Producto bajo proceso"
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Exit Sub
        Try
            myData = New DataTable : myCommand.Connection = CoN
            myCommand.CommandText = "select * from produce_prd order by pxproducto asc;" : myAdapter.SelectCommand = myCommand : myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                For i = 0 To myData.Rows.Count - 1
                    mqty += Reemplazardecimales(myData.Rows(i)("pxqty").ToString) : mtotal += Reemplazardecimales(myData.Rows(i)("pxtotal").ToString)
                    ' The extra ninth value is pxidlist, so each row shows which production it
                    ' belongs to.
                    Me.dbfinalpr.Rows.Add(myData.Rows(i)("pxcode").ToString, _
                                             myData.Rows(i)("pxproducto").ToString.ToUpper, _
                                             CDbl(Reemplazardecimales(myData.Rows(i)("pxqty").ToString)), _
                                             GetUniCodeStr(Val(myData.Rows(i)("pxunidad").ToString)), _
                                             My_Formati(Reemplazardecimales(myData.Rows(i)("pxcostouni").ToString), decTot, 1), _
                                             My_Formati(Reemplazardecimales(myData.Rows(i)("pxtotal").ToString), decTot, 1), _
                                             DevProdoServStr(Val(myData.Rows(i)("pxtipoprod").ToString.ToUpper)), DevTipoProdSTR(myData.Rows(i)("pxcheck").ToString), _
                                             myData.Rows(i)("pxidlist").ToString)
                Next
            End If
            ' Replaces the 'Ningún Producto' placeholder; a query with no rows shows '0 Producto
            ' bajo proceso'.
            Me.lblprodprocc.Text = myData.Rows.Count & " Producto bajo proceso"
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub
    ''' <summary>
    ''' Fills dbformulal with the formula_prd rows whose pxidlist-style key fpidlist equals nrr,
    ''' sorted by product name.
    ''' </summary>
    Private Sub GetProductsInReceta(ByVal nrr As Integer)
        Dim tqty, tffx As Double : dbformulal.Columns.Clear()
        Me.dbformulal.Columns.Add(0, "Código") : Me.dbformulal.Columns.Add(1, "Producto") : Me.dbformulal.Columns.Add(2, "Cantidad")
        Me.dbformulal.Columns.Add(3, "Medida") : Me.dbformulal.Columns.Add(4, "Tipo") : Me.dbformulal.Columns.Add(5, "Check")
        Me.dbformulal.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dbformulal.Columns(0).Width = 100 : Me.dbformulal.Columns(1).Width = 200 : Me.dbformulal.Columns(2).Width = 100
        Me.dbformulal.Rows.Clear()
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Exit Sub
        Try
            myData = New DataTable : myCommand.Connection = CoN
            myCommand.CommandText = "select * from formula_prd where fpidlist=" & nrr & " order by fpproducto asc;" : myAdapter.SelectCommand = myCommand : myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                ' tqty is reset for each row so a non-numeric value never inherits the previous
                ' row's quantity.
                For i = 0 To myData.Rows.Count - 1 : tqty = 0
                    ' Only numeric quantities are used; anything else shows as 0.
                    If IsNumeric(Reemplazardecimales(myData.Rows(i)("fpqty").ToString)) Then tqty = Reemplazardecimales(myData.Rows(i)("fpqty").ToString)
                    ' Unlike the produce grids, unit, type and check are shown as raw numbers from
                    ' Val, not as text.
                    Me.dbformulal.Rows.Add(myData.Rows(i)("fpcode").ToString, _
                                             myData.Rows(i)("fpproducto").ToString.ToUpper, _
                                             tqty, Val(myData.Rows(i)("fpunidad").ToString), Val(myData.Rows(i)("fptipoprod").ToString.ToUpper), _
                                             Val(myData.Rows(i)("fpcheck").ToString))
                    tffx += tqty
                Next
            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub
    ''' <summary>
    ''' Only code 1 is 'Servicio'; 0 and every other value give 'Producto'.
    ''' </summary>
    Function DevProdoServStr(ByVal ename As Integer) As String
        If ename = 1 Then Return "Servicio"
        Return "Producto"
    End Function
    ''' <summary>
    ''' Maps the unit text back to its code, the inverse of DevMedidaSTR for codes 1 to 6; any other
    ''' text, including 'UNI', falls through and returns the Integer default 0.
    ''' </summary>
    Function DevMedidaINT(ByVal ila As String) As Integer
        If ila = "GAL" Then Return 1
        If ila = "GR" Then Return 2
        If ila = "KG" Then Return 3
        If ila = "LIT" Then Return 4
        If ila = "ML" Then Return 5
        If ila = "MTS" Then Return 6
    End Function
    ''' <summary>
    ''' Codes outside 1 to 6, including 0, give 'UNI', so DevMedidaINT and DevMedidaSTR round-trip
    ''' 'UNI' through 0.
    ''' </summary>
    Function DevMedidaSTR(ByVal ila As Integer) As String
        If ila = 1 Then Return "GAL"
        If ila = 2 Then Return "GR"
        If ila = 3 Then Return "KG"
        If ila = 4 Then Return "LIT"
        If ila = 5 Then Return "ML"
        If ila = 6 Then Return "MTS"
        Return "UNI"
    End Function
    ''' <summary>
    ''' Any code other than 1, 2 or 3 gives 'Existencia Local'.
    ''' </summary>
    Function DevUbicaSTR(ByVal ubical As Int16) As String
        If ubical = 1 Then Return "Deposito 1"
        If ubical = 2 Then Return "Deposito 2"
        If ubical = 3 Then Return "Deposito 3"
        Return "Existencia Local"
    End Function
    ''' <summary>
    ''' 'Existencia Local' or any unmatched text returns the Integer default 0.
    ''' </summary>
    Function DevUbicaInt(ByVal ubical As String) As Integer
        If ubical = "Deposito 1" Then Return 1
        If ubical = "Deposito 2" Then Return 2
        If ubical = "Deposito 3" Then Return 3
    End Function
    ''' <summary>
    ''' Returns the start date plus a fixed number of days for codes 2-6. For example, a start of 1
    ''' March with code 3 gives 11 March. Code 1 and unknown codes return the start date unchanged.
    ''' The text follows the current culture's date format.
    ''' </summary>
    Function DevFechaEstime(ByVal edateini As String, ByVal ename As Int16) As String
        ' Both dates are parsed from the same input, so code 1 and unknown codes return the start
        ' date itself.
        Dim datepx, dateff As Date
        Try
            datepx = eformatTime(edateini) : dateff = eformatTime(edateini)
            If ename = 1 Then Return CType(dateff, String)
            If ename = 2 Then dateff = DateAdd(DateInterval.Day, 3, datepx) : Return CType(dateff, String)
            If ename = 3 Then dateff = DateAdd(DateInterval.Day, 10, datepx) : Return CType(dateff, String)
            If ename = 4 Then dateff = DateAdd(DateInterval.Day, 30, datepx) : Return CType(dateff, String)
            If ename = 5 Then dateff = DateAdd(DateInterval.Day, 40, datepx) : Return CType(dateff, String)
            If ename = 6 Then dateff = DateAdd(DateInterval.Day, 60, datepx) : Return CType(dateff, String)
            Return CType(dateff, String)
        Catch ex As Exception
            ' If eformatTime throws on the input text, the caller gets an empty string instead of
            ' a date.
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Codes 1 and 2 are ordered the other way round from DevMedidaSTR: here 1 is GR and 2 is GAL,
    ''' while 3 to 6 match.
    ''' </summary>
    Function GetUniCodeStr(ByVal ename As Integer) As String
        If ename = 1 Then Return "GR"
        If ename = 2 Then Return "GAL"
        If ename = 3 Then Return "KG"
        If ename = 4 Then Return "LIT"
        If ename = 5 Then Return "ML"
        If ename = 6 Then Return "MTS"
        Return "UNI"
    End Function
    ''' <summary>
    ''' Leaves edit mode: locks the controls, disables save and cancel, re-enables new, edit and
    ''' delete, and sets crear to 0.
    ''' </summary>
    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        LocckCtrls(True) : Me.cmdsalvar.Enabled = False : Me.cmdcancel.Enabled = False
        Me.btnnew.Enabled = True : Me.btnedit.Enabled = True : Me.btnkill.Enabled = True : crear = 0
        ' On this single-line If both limpiarAqui and Exit Sub depend on the condition, so
        ' FindProduceNow runs only when lblidproduce holds a nonzero id.
        If Val(lblidproduce.Text) = 0 Then Call limpiarAqui() : Exit Sub
        Me.FindProduceNow(Val(lblidproduce.Text))
    End Sub
End Class
