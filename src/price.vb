' A bulk price-adjustment form that rewrites the cost, sale price 1, sale price 2 and their
' margins for a filtered set of products in the MySQL `productos` table. The user chooses a filter
' with the criterion radio buttons, which put a code from 0 to 5 in lblcriterio, and chooses a
' target field in ComboBox1. The user also chooses a mode: raise %, lower %, set margin %, or
' define a fixed value. On save, cmdsalvar_Click loads the matching rows into the grid db1 through
' BuscalosTodos, validates and formats the entered number into mFactor, and asks for confirmation.
' It then runs iniciarprocesosPrecios when ujj is 2 or iniciarprocesosPorcentuales otherwise. Both
' methods walk db1 row by row, recompute values and send one UPDATE per product code, optionally
' queuing the same statement for branches, and then call reiniciar.
Imports MySql.Data.MySqlClient

Public Class price
    ''' <summary>
    ''' Holds the entered value as a formatted string: "0.00" in fixed-value mode and "00.00" in
    ''' percentage modes. Both processing methods read it back with CDbl.
    ''' </summary>
    Dim mFactor As String
  ''' <summary>
  ''' Mode switch set by CambiaDatos: 2 means define a fixed value (PanelPrecio and
  ''' iniciarprocesosPrecios), and 0 means one of the percentage modes (PanelPorcent and
  ''' iniciarprocesosPorcentuales).
  ''' </summary>
  Dim ujj As Integer
  Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
    Me.Close()
    Dispose()
  End Sub
  Private Sub price_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Dispose()
  End Sub
  ''' <summary>
  ''' Fills the target selector, labels the currency and tax text from globals, resets the form, and
  ''' enables branch options only when SucurRed is set.
  ''' </summary>
  Private Sub price_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Me.ComboBox1.Items.Clear()
    Me.ComboBox1.Text = "Todos"
    Me.ComboBox1.Items.Add("Todos")
    Me.ComboBox1.Items.Add("Precio 1")
    Me.ComboBox1.Items.Add("Precio 2")
    Me.ComboBox1.Items.Add("Precio de Costo")
    Me.Label13.Text = "Valor en " & Mone.ToString
    Me.Label14.Text = "Valor en " & Mone.ToString

    Label8.BackColor = MyColorDordaBex
    Label9.BackColor = MyColorDordaBex

    reiniciar()

    If SucurRed Then grpsucursales.Enabled = True

    If yesIva Then
      Me.lblpciva.Text = IVApais.ToString & " Incluido en Precio de Venta"
    Else
      Me.lblpciva.Text = IVApais.ToString & " No Incluido en Precio de Venta"
    End If

  End Sub
  ''' <summary>
  ''' Returns the form to its idle state after load or after a finished run. It re-enables the save
  ''' button, the exit item and the window's close box, which cmdsalvar_Click disables while a run
  ''' is in progress. It also clears the grid, selects margin mode with the percentage panel and
  ''' sets ujj back to 0.
  ''' </summary>
  Private Sub reiniciar()
    cmdsalvar.Enabled = True
    SalirToolStripMenuItem.Enabled = True
    Me.ControlBox = True
    ' Checking rbpor may raise rbpor_CheckedChanged, which calls CambiaDatos(2) and swaps the
    ' panels. The explicit panel settings below make the final layout the same whether or not the
    ' event fires.
    Me.rbpor.Checked = True
    Me.db1.Rows.Clear()
    Me.lblloinforma.Text = ""
    Me.lblfinder.Text = ""
    Me.lblafect.Text = ""
    Me.txtporcentchange.Text = "00,00"
    Me.txtval1.Text = 0
    Me.txtval2.Text = 0
    Me.ComboBox1.Text = "Todos"
    PanelPorcent.Visible = True
    PanelPorcent.Top = 61
    PanelPorcent.Left = 435
    PanelPorcent.Enabled = True
    PanelPorcent.Visible = True
    PanelPrecio.Visible = False
    PanelPrecio.Enabled = False
    paneldivisa.Visible = False
    paneldivisa.Enabled = False
    ujj = 0
  End Sub
  ''' <summary>
  ''' Order matters here: first the criterion is checked, then the products are loaded into db1,
  ''' then the value is validated, and only after two dialogs does processing start. The processing
  ''' methods iterate db1, so the grid must already hold the search result when they run.
  ''' </summary>
  Private Sub cmdsalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsalvar.Click
    ' Criteria 1 to 5 need a value in txtcriterio. Criterion 0 means all products and needs none.
    If Me.lblcriterio.Text = "1" And Me.txtcriterio.Text = "" Then
      MsgBox("¡Debe especificar el " & "departamento!", MsgBoxStyle.Exclamation, "Datos incompletos")
      Exit Sub
    End If

    If Me.lblcriterio.Text = "2" And Me.txtcriterio.Text = "" Then
      MsgBox("¡Debe Seleccionar el Tipo de Producto!", MsgBoxStyle.Exclamation, "Datos incompletos")
      Exit Sub
    End If

    If Me.lblcriterio.Text = "3" And Me.txtcriterio.Text = "" Then
      MsgBox("¡Debe especificar el detalle Extra!", MsgBoxStyle.Exclamation, "Datos incompletos")
      Exit Sub
    End If

    If Me.lblcriterio.Text = "4" And Me.txtcriterio.Text = "" Then
      MsgBox("¡Debe especificar la Palabra Clave a Buscar!", MsgBoxStyle.Exclamation, "Datos incompletos")
      Exit Sub
    End If

    If Me.lblcriterio.Text = "5" And Me.txtcriterio.Text = "" Then
      MsgBox("¡Debe especificar el Proveedor!", MsgBoxStyle.Exclamation, "Datos incompletos")
      Exit Sub
    End If

    ' For supplier filtering, the value stored in the text box's Tag replaces the visible text
    ' before the query. The box therefore shows that Tag value afterwards.
    If Me.lblcriterio.Text = "5" Then txtcriterio.Text = txtcriterio.Tag

    ' BuscalosTodos returns the row count, or 0 on connection or query failure. Both cases stop
    ' here with the same "nothing found" message.
    lblfinder.Text = BuscalosTodos(txtcriterio.Text, Val(lblcriterio.Text))
    If lblfinder.Text = 0 Then
      MsgBox("¡No se ha encontrado ningún producto con los parametros solicitados!", MsgBoxStyle.Exclamation, "Busqueda Fallida")
      Exit Sub
    End If

    Dim result As Short
    Dim xcont As Integer = 0
    ' In fixed-value mode the price box is read. In every other mode the percentage box is read
    ' and must be at least 0.01.
    If ujj = 2 Then
      'PANEL DE PRECIOS
      If Not IsNumeric(Me.txtpreciochange.Text) Then
        MsgBox("¡Debe especificar el Precio a definir!", MsgBoxStyle.Exclamation, "Valor Incorrecto")
        Exit Sub
      Else
        mFactor = Format(CDbl(Me.txtpreciochange.Text), "0.00")
      End If
    Else
      'PANEL DE PRECIOS PORCENTAJE
      If Not IsNumeric(Me.txtporcentchange.Text) Then
        MsgBox("¡Debe especificar un porcentaje válido!", MsgBoxStyle.Exclamation, "Porcentaje Incorrecto")
        Exit Sub
      ElseIf CDbl(Me.txtporcentchange.Text) < 0.01 Then
        MsgBox("¡Debe especificar un porcentaje válido!" & vbNewLine & "Porcentaje Actual " & mFactor, MsgBoxStyle.Exclamation, "Porcentaje Incorrecto")
        Exit Sub
      End If
      ' With the "00.00" format, an entry of 5 becomes "05.00". The processing code reads it back
      ' with CDbl.
      mFactor = Format(CDbl(Me.txtporcentchange.Text), "00.00")
    End If

    MsgBox("¡Este proceso es irreversible, Si ejecuta esta operación no podrá ser revertido luego!", MsgBoxStyle.Exclamation + vbOKOnly, "Ajustar precios")
    result = MsgBox("¿Confirme los cambios sobre (" & Me.ComboBox1.Text & ") " & Me.Label4.Text & " " & mFactor & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Modificar precios ")

    If result = MsgBoxResult.No Then
      Exit Sub
    Else
      ' The save button, the exit item and the close box are disabled so the form cannot be closed
      ' or re-run during the loop. Each processing method calls reiniciar at its end, which
      ' re-enables them.
      cmdsalvar.Enabled = False
      SalirToolStripMenuItem.Enabled = False
      Me.ControlBox = False
      If ujj = 2 Then
        'Solo se actualiaran los precios de costo de venta y % de proveedor
        'del costo actual contando con el primer precio definido
        iniciarprocesosPrecios()
      Else
        'Se actualizaran los precios e porcentaje y venta tan y conpo table
        'la relacion del costo actual con los precios de venta obtenidos con el iva
        iniciarprocesosPorcentuales()
      End If
    End If
  End Sub
  ''' <summary>
  ''' Runs a filtered SELECT into the shared myData table using the shared myCommand, myAdapter and
  ''' CoN objects. It then rebuilds db1 as a 19-column working grid and returns its row count, or 0
  ''' if the connection or query fails.
  ''' </summary>
  Private Function BuscalosTodos(ByVal bfind As String, ByVal todos As Integer) As Integer
    ' If ConectaLe reports failure, the function returns 0 at once, so the caller shows "no
    ' products found".
    If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then BuscalosTodos = 0 : Exit Function

    myData = New DataTable
    myCommand.Connection = CoN
    ' The command object is shared, so parameters from any earlier use are cleared before @bfind
    ' is added again.
    myCommand.Parameters.Clear()
    Dim NamefiledFind As String = "select pcode, pcosto, pventa1, pporc1, pventa2, pporc2,piva, pcostoreal, pgastos, pdesc1, pden, pmoneydif FROM productos"
    If todos = 1 Then
      myCommand.CommandText = NamefiledFind & " where pdepartamento = @bfind order by pdescribe asc;"
      myCommand.Parameters.AddWithValue("@bfind", bfind)
    ElseIf todos = 2 Then
      myCommand.CommandText = NamefiledFind & " where pden= @bfind order by pdescribe asc;"
      myCommand.Parameters.AddWithValue("@bfind", bfind)

    ElseIf todos = 3 Then
      myCommand.CommandText = NamefiledFind & " where pextras= @bfind order by pextras asc;"
      myCommand.Parameters.AddWithValue("@bfind", bfind)

    ElseIf todos = 4 Then
      myCommand.CommandText = NamefiledFind & " where pdescribe like @bfind order by pdescribe asc;"
      ' Appending % makes this a prefix match. For example, "CAB" matches descriptions that start
      ' with CAB.
      myCommand.Parameters.AddWithValue("@bfind", bfind & "%")

    ElseIf todos = 5 Then
      myCommand.CommandText = NamefiledFind & " where pproid = @bfind order by pdescribe asc;"
      myCommand.Parameters.AddWithValue("@bfind", bfind)
    Else
      myCommand.CommandText = NamefiledFind & ""
    End If
    Try
      myAdapter.SelectCommand = myCommand
      myAdapter.Fill(myData)

      ' The columns are rebuilt on every search, and the processing methods address them by index.
      ' 0 is the code, 1 the cost, 2 and 3 are price 1 and its margin, 4 and 5 are price 2 and its
      ' margin, 10 is the tax class, 11 the real cost, 12 the expenses, 13 desc1, 14 the type and
      ' 18 the currency flag. Columns 6 to 9 and 15 to 17 are filled with 0.
      db1.Rows.Clear()
      db1.Columns.Clear()
      db1.Columns.Add(0, "Code")
      db1.Columns.Add(1, "costo")
      db1.Columns.Add(2, "p1")
      db1.Columns.Add(3, "por1")
      db1.Columns.Add(4, "p2")
      db1.Columns.Add(5, "por2")
      db1.Columns.Add(6, "p3")
      db1.Columns.Add(7, "por3")
      db1.Columns.Add(8, "p4")
      db1.Columns.Add(9, "por4")
      db1.Columns.Add(10, IVApais.ToString)
      db1.Columns.Add(11, "Factura")
      db1.Columns.Add(12, "p1")
      db1.Columns.Add(13, "p2")
      db1.Columns.Add(14, "TP")
      db1.Columns.Add(15, "p5")
      db1.Columns.Add(16, "por5")
      db1.Columns.Add(17, "puni")
      db1.Columns.Add(18, "tmon")

      ' Numeric columns pass through Reemplazardecimales before entering the grid. The currency
      ' flag is converted with Val, so a non-numeric value becomes 0.
      For s1 As Integer = 0 To myData.Rows.Count - 1
        db1.Rows.Add(myData.Rows(s1)("pcode").ToString,
          Reemplazardecimales(myData.Rows(s1)("pcosto").ToString),
          Reemplazardecimales(myData.Rows(s1)("pventa1").ToString),
          Reemplazardecimales(myData.Rows(s1)("pporc1").ToString),
          Reemplazardecimales(myData.Rows(s1)("pventa2").ToString),
          Reemplazardecimales(myData.Rows(s1)("pporc2").ToString),
          0, 0, 0, 0,
          myData.Rows(s1)("piva").ToString,
          Reemplazardecimales(myData.Rows(s1)("pcostoreal").ToString),
          Reemplazardecimales(myData.Rows(s1)("pgastos").ToString),
          Reemplazardecimales(myData.Rows(s1)("pdesc1").ToString),
          myData.Rows(s1)("pden").ToString, 0, 0, 0,
          Val(myData.Rows(s1)("pmoneydif").ToString))
      Next s1

      CN_Close(CoN)
      BuscalosTodos = db1.RowCount
    Catch ex As Exception
      CN_Close(CoN)
      BuscalosTodos = 0
    Finally
      CN_Close(CoN)
    End Try
  End Function
  ''' <summary>
  ''' Fixed-value mode. For each grid row the selected fields are set to the value in mFactor, the
  ''' margins are recalculated from the net-of-tax price, and one UPDATE is written. Afterwards it
  ''' shows how many local and branch updates succeeded.
  ''' </summary>
  Private Sub iniciarprocesosPrecios()
    pb1.Value = 0
    pb1.Maximum = Me.db1.RowCount - 1
    Dim ivax As Double, totalcosto As Double, totalivambiado As Double, utility As Double, actualutility As Double
    Dim cospro As Double, gastos As Double, desc1 As Double
    Dim pagominada As Double 'Total costo del producto
    Dim costore As Double
    Dim pvent1 As Double, pviva1 As Double, pcent1 As Double, pcent1val As Double, pcent1viva As Double
    Dim pvent2 As Double, pviva2 As Double, pcent2 As Double, pcent2val As Double, pcent2viva As Double
    Dim costotValue As Double, totalvaluecen1 As Double, totalvaluecen2 As Double, valpforcent1, valpforcent2 As Double
    Dim vcenta1 As String, valdev1 As Double, valdev1val As Double
    Dim vcenta2 As String, valdev2 As Double, valdev2val As Double
    Dim ccant, xefectuado As Integer
    Dim Cdecimales As Integer
    ' When chkdecimales is checked, new values are rounded to whole numbers. Otherwise they keep
    ' decRen decimals.
    If chkdecimales.CheckState = CheckState.Checked Then
      Cdecimales = 0
    Else
      Cdecimales = decRen
    End If
    For i As Integer = 0 To db1.RowCount - 1
      ' The tax rate applies only when yesIva is set. The tax-class text IVA1 to IVA4 selects the
      ' matching global rate, and any other text means 0.
      If yesIva Then
        If db1(10, i).Value = "IVA1" Then
          ivax = Iva1
        ElseIf db1(10, i).Value = "IVA2" Then
          ivax = Iva2
        ElseIf db1(10, i).Value = "IVA3" Then
          ivax = Iva3
        ElseIf db1(10, i).Value = "IVA4" Then
          ivax = Iva4
        Else
          ivax = 0
        End If
      Else
        ivax = 0
      End If
      'Se verifica si el producto se le puede definir un costo de costo
      If Not IsNumeric(db1(11, i).Value) Then db1(11, i).Value = 0
      If db1(11, i).Value <= 0 Then db1(11, i).Value = db1(1, i).Value
      costore = db1(11, i).Value

      If Not IsNumeric(db1(12, i).Value) Then db1(12, i).Value = 0
      gastos = db1(12, i).Value

      If Not IsNumeric(db1(13, i).Value) Then db1(13, i).Value = 0
      desc1 = db1(13, i).Value

      'AQUI SE RECALCULA EL COSTO DEL PRODUCTOS SEGUN FACTORES ESPECIFICOS
      cospro = My_Formati((costore * gastos) / 100, decTot, 0)
      utility = My_Formati((costore * desc1) / 100, decTot, 0)
      pagominada = My_Formati((costore + cospro + utility), decTot, 0)

      'Estableemos el total de pagomina
      totalivambiado = (pagominada * db1(17, i).Value)

      'DEFINICION DEL PRECIO SOLO PARA EL CALCULO POSTERIOR DE PORCENTAJES ACTUALES
      costotValue = Format(CDbl(db1(2, i).Value), "0.00")

      totalvaluecen2 = Format(CDbl(db1(4, i).Value), "0.00")
      'Calculo del precio en divisa
      If Not IsNumeric(db1(18, i).Value) Then db1(18, i).Value = 0
      pvent1 = PriceInDifMoneyUP(db1(2, i).Value, Val(db1(18, i).Value))
      pvent2 = PriceInDifMoneyUP(db1(4, i).Value, Val(db1(18, i).Value))

      pcent1 = Format(CDbl(db1(3, i).Value), "00.00")
      pcent2 = Format(CDbl(db1(5, i).Value), "00.00")

      ' In cost mode (or all), the real cost becomes the entered value, and the full cost is
      ' rebuilt from it with the existing gastos and desc1. The margins are then recomputed
      ' against the current sale prices, and a price of 0 keeps a margin of 0.
      If ComboBox1.Text = "Precio de Costo" Or ComboBox1.Text = "Todos" Then
        'Inicio del proceso de inventarios
        costore = Math.Round(CDbl(mFactor), Cdecimales)
        'Se verifica el costo del producto para establecer el costo implicado
        cospro = My_Formati((costore * gastos) / 100, decTot, 0)
        utility = My_Formati((costore * desc1) / 100, decTot, 0)
        pagominada = My_Formati((costore + cospro + utility), decTot, 0)
        'Se cambiara el precio de venta en inventario a costo de producto
        totalivambiado = (pagominada * db1(17, i).Value)
        If costotValue > 0 Then
          ' The divisor is 1 plus the tax rate. Format(16,"00.00") gives "16.00", both separators
          ' are stripped to "1600", and Val("1.1600") gives 1.16. A rate of 8 gives 1.08. Val
          ' always uses a period as the decimal point, so the result does not depend on the
          ' regional settings.
          valpforcent1 = pvent1 / Val("1." & Replace(Replace(Format(CDbl(ivax), "00.00"), ",", ""), ".", ""))
          pcent1 = DevPorcent(pagominada, valpforcent1)
        Else
          pcent1 = 0
        End If

        If totalvaluecen2 > 0 Then
          valpforcent2 = pvent2 / Val("1." & Replace(Replace(Format(CDbl(ivax), "00.00"), ",", ""), ".", ""))
          pcent2 = DevPorcent(pagominada, valpforcent2)
        Else
          pcent2 = 0
        End If
      End If

      If ComboBox1.Text = "Precio 1" Or ComboBox1.Text = "Todos" Then
        'Coloca el valor de la variable en el precio venta 1
        costotValue = Math.Round(CDbl(mFactor), Cdecimales)
        pvent1 = PriceInDifMoneyUP(costotValue, Val(db1(18, i).Value))
        'Estableemos el valor en bolivares con el iva antes establecido PRECIO 1
        valpforcent1 = pvent1 / Val("1." & Replace(Replace(Format(CDbl(ivax), "00.00"), ",", ""), ".", ""))
        pcent1 = DevPorcent(pagominada, valpforcent1)
      End If


      If ComboBox1.Text = "Precio 2" Or ComboBox1.Text = "Todos" Then
        'Coloca el valor de la variable en el precio venta 2
        totalvaluecen2 = Math.Round(CDbl(mFactor), Cdecimales)
        pvent2 = PriceInDifMoneyUP(totalvaluecen2, Val(db1(18, i).Value))
        'Estableemos el valor en bolivares con el iva antes establecido PRECIO 2
        valpforcent2 = pvent2 / Val("1." & Replace(Replace(Format(CDbl(ivax), "00.00"), ",", ""), ".", ""))
        pcent2 = DevPorcent(pagominada, valpforcent2)
      End If

      ' Negative margins, as when a price falls below cost, are stored as 0.
      If pcent1 < 0 Then pcent1 = 0
      If pcent2 < 0 Then pcent2 = 0
      'AQUI ESTA LA DECLARACION DEL REGISTRO DE BD
      If CrearVarios("UPDATE productos SET pcosto=" & Replace(pagominada, ",", ".") & ", pventa1=" & Replace(costotValue, ",", ".") & ", pporc1=" & Replace(pcent1, ",", ".") & ", pventa2=" & Replace(totalvaluecen2, ",", ".") & ", pporc2=" & Replace(pcent2, ",", ".") & ",pcostoreal=" & Replace(costore, ",", ".") & ", pgastos=" & Replace(gastos, ",", ".") & ", pdesc1=" & Replace(desc1, ",", ".") & "  where pcode ='" & MySqlHelper.EscapeString(CStr(db1(0, i).Value)) & "';", 1) Then

        If Me.chksucursalhere.CheckState = CheckState.Checked Then
            EntornoSucursalPrepara(2, db1(0, i).Value, "UPDATE productos SET pcosto=" & Replace(pagominada, ",", ".") & ", pventa1=" & Replace(costotValue, ",", ".") & ", pporc1=" & Replace(pcent1, ",", ".") & ", pventa2=" & Replace(totalvaluecen2, ",", ".") & ",pporc2=" & Replace(pcent2, ",", ".") & ",pcostoreal=" & Replace(costore, ",", ".") & ", pgastos=" & Replace(gastos, ",", ".") & ", pdesc1=" & Replace(desc1, ",", ".") & "  where pcode ='" & MySqlHelper.EscapeString(CStr(db1(0, i).Value)) & "';", 0, False)
          ccant = ccant + 1
        End If
      Else
          xefectuado = xefectuado + 1
      End If
      pb1.Value = i
    Next i

    Dim mnsg As String = ""
    If SucurRed Then
      If ccant > 0 Then
        mnsg = vbNewLine & "¡Cambios en Sucursales: (" & ccant & " de " & db1.RowCount & ") Satisfactoriamente!"
      End If
    End If
    ' The local count is the number of grid rows minus the failures counted in xefectuado. The
    ' branch line is shown only when the branch network is on and at least one statement was
    ' queued.
    MsgBox("¡Cambios Locales: (" & Val(db1.RowCount) - xefectuado & " de " & Val(db1.RowCount) & ") Satisfactoriamente!" & mnsg, MsgBoxStyle.Information, "Cambio de Precios")
    reiniciar()
  End Sub
  ''' <summary>
  ''' Percentage mode. It handles raise and lower (rbmas, rbmenos) and set margin (rbpor), with the
  ''' same row loop, cost rebuild, UPDATE and summary as the fixed-value method.
  ''' </summary>
  Private Sub iniciarprocesosPorcentuales()
    pb1.Value = 0
    pb1.Maximum = Me.db1.RowCount - 1
    Dim ivax As Double, totalcosto As Double, totalivambiado As Double, utility As Double, actualutility As Double
    Dim cospro As Double, gastos As Double, desc1 As Double
    Dim pagominada As Double 'Total costo del producto
    Dim costore As Double
    Dim pvent1 As Double, pviva1 As Double, pcent1 As Double, pcent1val As Double, pcent1viva As Double
    Dim pvent2 As Double, pviva2 As Double, pcent2 As Double, pcent2val As Double, pcent2viva As Double
    Dim costotValue As Double, totalvaluecen1 As Double, totalvaluecen2 As Double, valpforcent1, valpforcent2 As Double
    Dim vcenta1 As String, valdev1 As Double, valdev1val As Double
    Dim vcenta2 As String, valdev2 As Double, valdev2val As Double
    Dim ccant, xefectuado As Integer
    Dim Cdecimales As Integer
    If chkdecimales.CheckState = CheckState.Checked Then
      Cdecimales = 0
    Else
      Cdecimales = decRen
    End If
    For i As Integer = 0 To db1.RowCount - 1
      If yesIva Then
        If db1(10, i).Value = "IVA1" Then
          ivax = Iva1
        ElseIf db1(10, i).Value = "IVA2" Then
          ivax = Iva2
        ElseIf db1(10, i).Value = "IVA3" Then
          ivax = Iva3
        ElseIf db1(10, i).Value = "IVA4" Then
          ivax = Iva4
        Else
          ivax = 0
        End If
      Else
        ivax = 0
      End If
      'Se verifica si el producto se le puede definir un costo de costo
      If Not IsNumeric(db1(11, i).Value) Then db1(11, i).Value = 0
      If db1(11, i).Value <= 0 Then db1(11, i).Value = db1(1, i).Value
      costore = db1(11, i).Value

      If Not IsNumeric(db1(12, i).Value) Then db1(12, i).Value = 0
      gastos = db1(12, i).Value

      If Not IsNumeric(db1(13, i).Value) Then db1(13, i).Value = 0
      desc1 = db1(13, i).Value

      'AQUI SE RECALCULA EL COSTO DEL PRODUCTOS SEGUN FACTORES ESPECIFICOS
      cospro = My_Formati((costore * gastos) / 100, decTot, 0)
      utility = My_Formati((costore * desc1) / 100, decTot, 0)
      pagominada = My_Formati((costore + cospro + utility), decTot, 0)

      'Estableemos el total de pagomina
      totalivambiado = (pagominada * db1(17, i).Value)

      'DEFINICION DEL PRECIO SOLO PARA EL CALCULO POSTERIOR DE PORCENTAJES ACTUALES
      costotValue = Format(CDbl(db1(2, i).Value), "0.00")

      totalvaluecen2 = Format(CDbl(db1(4, i).Value), "0.00")

      pcent1 = Format(CDbl(db1(3, i).Value), "00.00")
      pcent2 = Format(CDbl(db1(5, i).Value), "00.00")
      'Calculo del precio en divisa
      If Not IsNumeric(db1(18, i).Value) Then db1(18, i).Value = 0
      pvent1 = PriceInDifMoneyUP(db1(2, i).Value, Val(db1(18, i).Value))
      pvent2 = PriceInDifMoneyUP(db1(4, i).Value, Val(db1(18, i).Value))

      If ComboBox1.Text = "Precio de Costo" Or ComboBox1.Text = "Todos" Then
        ' rbmas raises the cost and rbmenos lowers it; margin mode leaves it. The expenses and
        ' desc1 are then reapplied to the new cost.
        If rbmas.Checked Then
          ' Lowering by a percentage uses the same call with "-". In margin mode neither branch
          ' runs, so the cost keeps the value derived from the stored data.
          costore = Math.Round(DevPrecioVal(costore, CDbl(mFactor), "+"), Cdecimales)
          'Se verifica el costo del producto para establecer el costo implicado
          cospro = My_Formati((costore * gastos) / 100, decTot, 0)
          utility = My_Formati((costore * desc1) / 100, decTot, 0)
          pagominada = My_Formati((costore + cospro + utility), decTot, 0)
          'Se cambiara el precio de venta en inventario a costo de producto
          totalivambiado = (pagominada * db1(17, i).Value)
        ElseIf rbmenos.Checked Then
          'Se verifica el costo del producto para establecer el costo implicado
          costore = Math.Round(DevPrecioVal(costore, CDbl(mFactor), "-"), Cdecimales)
          cospro = My_Formati((costore * gastos) / 100, decTot, 0)
          utility = My_Formati((costore * desc1) / 100, decTot, 0)
          pagominada = My_Formati((costore + cospro + utility), decTot, 0)
          'Se cambiara el precio de venta en inventario a costo de producto
          totalivambiado = (pagominada * db1(17, i).Value)
        End If

        ' The margins are recomputed from the current sale prices divided by 1 plus tax, so a cost
        ' change shifts the margin but not the price.
        If costotValue > 0 Then
          valpforcent1 = pvent1 / Val("1." & Replace(Replace(Format(CDbl(ivax), "00.00"), ",", ""), ".", ""))
          pcent1 = DevPorcent(pagominada, valpforcent1)
        Else
          pcent1 = 0
        End If

        If totalvaluecen2 > 0 Then
          valpforcent2 = pvent2 / Val("1." & Replace(Replace(Format(CDbl(ivax), "00.00"), ",", ""), ".", ""))
          pcent2 = DevPorcent(pagominada, valpforcent2)
        Else
          pcent2 = 0
        End If
      End If

      If ComboBox1.Text = "Precio 1" Or ComboBox1.Text = "Todos" Then
        'Coloca el valor de la variable en el precio venta 1
        'El Calculo de pcent1 se realiza con el costo neto del producto
        If rbpor.Checked Then
          If pagominada > 0 Then
            costotValue = Math.Round(DevPrecioVal(pagominada, CDbl(mFactor), "+") * Val("1." & Replace(Replace(Format(CDbl(ivax), "00.00"), ",", ""), ".", "")), Cdecimales)
            pcent1 = CDbl(mFactor)
          Else
            xefectuado = xefectuado + 1
          End If
        Else
          ' In raise or lower mode, the current price 1 is adjusted by the percentage in the
          ' chosen direction. The margin is then derived from its net-of-tax value against the
          ' full cost. CambiaDatos describes this as 1500 at 10% + giving 1650.
          Dim elp As String = "-" : If rbmas.Checked Then elp = "+"
          costotValue = Math.Round(DevPrecioVal(db1(2, i).Value, CDbl(mFactor), elp), Cdecimales)
          pvent1 = PriceInDifMoneyUP(costotValue, Val(db1(18, i).Value))
          valdev1 = pvent1 / Val("1." & Replace(Replace(Format(CDbl(ivax), "00.00"), ",", ""), ".", ""))

          pcent1 = DevPorcent(pagominada, valdev1)
          'Estableemos el valor en bolivares con el iva antes establecido PRECIO 1

        End If
      End If

      If ComboBox1.Text = "Precio 2" Or ComboBox1.Text = "Todos" Then
        'Coloca el valor de la variable en el precio venta 2
        If rbpor.Checked Then
          If pagominada > 0 Then
            totalvaluecen2 = Math.Round(DevPrecioVal(pagominada, CDbl(mFactor), "+") * Val("1." & Replace(Replace(Format(CDbl(ivax), "00.00"), ",", ""), ".", "")), Cdecimales)
            pcent2 = CDbl(mFactor)
          Else
            If ComboBox1.Text <> "Todos" Then xefectuado = xefectuado + 1
          End If
        Else
          Dim elp As String = "-" : If rbmas.Checked Then elp = "+"
          totalvaluecen2 = Math.Round(DevPrecioVal(db1(4, i).Value, CDbl(mFactor), elp), Cdecimales)
          pvent2 = PriceInDifMoneyUP(totalvaluecen2, Val(db1(18, i).Value))
          valdev2 = pvent2 / Val("1." & Replace(Replace(Format(CDbl(ivax), "00.00"), ",", ""), ".", ""))
          pcent2 = DevPorcent(pagominada, valdev2)
          'Estableemos el valor en bolivares con el iva antes establecido PRECIO 2
        End If
      End If
      If pcent1 < 0 Then pcent1 = 0
      If pcent2 < 0 Then pcent2 = 0
      'AQUI ESTA LA DECLARACION DEL REGISTRO DE BD
      If CrearVarios("UPDATE productos SET pcosto=" & Replace(pagominada, ",", ".") & ", pventa1=" & Replace(costotValue, ",", ".") & ", pporc1=" & Replace(pcent1, ",", ".") & ", pventa2=" & Replace(totalvaluecen2, ",", ".") & ", pporc2=" & Replace(pcent2, ",", ".") & ", pcostoreal=" & Replace(costore, ",", ".") & ", pgastos=" & Replace(gastos, ",", ".") & ", pdesc1=" & Replace(desc1, ",", ".") & "  where pcode ='" & MySqlHelper.EscapeString(CStr(db1(0, i).Value)) & "';", 1) Then

        ' Statements on one line after a colon belong to the single-line If. So ccant increases
        ' only when the branch copy is queued.
        If Me.chksucursalhere.CheckState = CheckState.Checked Then EntornoSucursalPrepara(2, db1(0, i).Value, "UPDATE productos SET pcosto=" & Replace(pagominada, ",", ".") & ", pventa1=" & Replace(costotValue, ",", ".") & ", pporc1=" & Replace(pcent1, ",", ".") & ", pventa2=" & Replace(totalvaluecen2, ",", ".") & ", pporc2=" & Replace(pcent2, ",", ".") & ", pcostoreal=" & Replace(costore, ",", ".") & ", pgastos=" & Replace(gastos, ",", ".") & ", pdesc1=" & Replace(desc1, ",", ".") & "  where pcode ='" & MySqlHelper.EscapeString(CStr(db1(0, i).Value)) & "';", 0, False) : ccant = ccant + 1
      ElseIf Not (rbpor.Checked And pagominada <= 0) Then
        xefectuado = xefectuado + 1
      End If
      pb1.Value = i
    Next i

    Dim mnsg As String = ""
    If SucurRed Then
      If ccant > 0 Then
        mnsg = vbNewLine & "¡Cambios en Sucursales: (" & ccant & " de " & db1.RowCount & ") Satisfactoriamente!"
      End If
    End If
    MsgBox("¡Cambios Locales: (" & Val(db1.RowCount) - xefectuado & " de " & Val(db1.RowCount) & ") Satisfactoriamente!" & mnsg, MsgBoxStyle.Information, "Cambio de Precios")
    reiniciar()
  End Sub
  
  ''' <summary>
  ''' Clears the system clipboard whenever the target selector receives focus.
  ''' </summary>
  Private Sub ComboBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.GotFocus
    My.Computer.Clipboard.Clear()
  End Sub
  ''' <summary>
  ''' Criterion 0 means all products. It needs no input, so the text box and the lookup button are
  ''' disabled.
  ''' </summary>
  Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
    Me.lblcriterio.Text = 0
    Me.txtcriterio.Enabled = False
    Me.txtcriterio.Text = ""
    Me.Button3.Enabled = False
    Me.lblafect.Text = "Todos los Productos"
  End Sub
  Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
    Me.lblcriterio.Text = 1
    Me.txtcriterio.Enabled = False
    Me.txtcriterio.Text = ""
    Me.Button3.Enabled = True
    Me.lblafect.Text = "Solo por Departamento"
  End Sub

  ''' <summary>
  ''' Criterion 2 filters by product type, chosen from a fixed list whose text is passed unchanged
  ''' to the `pden` condition.
  ''' </summary>
  Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
    Me.lblcriterio.Text = 2
    Me.txtcriterio.Enabled = True
    Me.txtcriterio.Items.Clear()
    Me.txtcriterio.Items.Add("0 - Producto")
    Me.txtcriterio.Items.Add("1 - Compuesto")
    Me.txtcriterio.Items.Add("2 - Materia Prima")
    Me.txtcriterio.Items.Add("3 - Contorno")
    Me.txtcriterio.Text = "0 - Producto"
    Me.Button3.Enabled = False
    Me.lblafect.Text = "Tipo de Producto"
  End Sub

  
  Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
    Me.lblcriterio.Text = 3
    Me.txtcriterio.Enabled = True
    Me.txtcriterio.Text = ""

    Me.Button3.Enabled = False
    Me.lblafect.Text = "Por Extras"
  End Sub
  Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
    Me.lblcriterio.Text = 4
    Me.txtcriterio.Enabled = True
    Me.txtcriterio.Text = ""
    Me.Button3.Enabled = False
    Me.lblafect.Text = "Palabra Clave en Descripción"
  End Sub
  ''' <summary>
  ''' Input filter for the percentage box. A period or comma is first passed through
  ''' Cambiadecimales. Digits, backspace, Enter and both separators are accepted, and any other key
  ''' is replaced by Chr(0) so nothing is inserted.
  ''' </summary>
  Private Sub n1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtporcentchange.KeyPress
    If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
    Select Case (e.KeyChar)
      Case "0" To "9", Chr(8)
      Case vbCr, ",", "."

      Case Else
        e.KeyChar = Chr(0)
    End Select
  End Sub

  ''' <summary>
  ''' The cost target offers no margin mode. If margin mode is active when cost is selected, the
  ''' form switches to raise mode, which also changes ujj through CambiaDatos.
  ''' </summary>
  Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
    Me.Label6.Text = ComboBox1.Text
    If ComboBox1.Text = "Precio de Costo" Then
      Me.rbpor.Enabled = False
      If Me.rbpor.Checked Then Me.rbmas.Checked = True
    Else
      Me.rbpor.Enabled = True
    End If
  End Sub
  ''' <summary>
  ''' Clears the grid and labels and resets the target and margin mode, but leaves the buttons'
  ''' enabled state as it is, unlike reiniciar.
  ''' </summary>
  Private Sub NuevoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripMenuItem.Click
    Me.ComboBox1.Text = "Todos"
    rbpor.Checked = True
    Me.txtporcentchange.Text = "0"
    Me.db1.Rows.Clear()
    Me.lblloinforma.Text = ""
    Me.lblfinder.Text = ""
    Me.lblafect.Text = ""
    Me.ComboBox1.Focus()

  End Sub

  Private Sub rbmas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbmas.CheckedChanged
    CambiaDatos(0)
  End Sub

  Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    CambiaDatos(3)
  End Sub

  Private Sub rbpor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbpor.CheckedChanged
    CambiaDatos(2)
  End Sub

  Private Sub rbmenos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbmenos.CheckedChanged
    CambiaDatos(1)
  End Sub

  Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbset.CheckedChanged
    CambiaDatos(4)
  End Sub
  ''' <summary>
  ''' Maps a mode code to its help text, its button caption and ujj. 0 is raise, 1 lower, 2 margin
  ''' and 4 fixed value. Any other code, such as 3, keeps the current ujj but still refreshes the
  ''' panels.
  ''' </summary>
  Private Sub CambiaDatos(ByVal elou As Short)
    If elou = 0 Then
      lblloinforma.Text = "Aumenta los Precios porcentualmente sobre si mismos Ej: (1500 x 10 % + = 1650)"
      Label4.Text = "Aumentar % +"
      ujj = 0

    ElseIf elou = 1 Then
      lblloinforma.Text = "Disminuye los Precios porcentualmente sobre si mismos Ej: (1500 x 10 % - = 1350)"
      Label4.Text = "Disminuir % -"
      ujj = 0
    ElseIf elou = 2 Then
      lblloinforma.Text = "Cambia los porcentajes de Ganancia Afectando los Precios de Venta"
      Label4.Text = "Cambiar %"
      ujj = 0
    ElseIf elou = 4 Then
      lblloinforma.Text = "Define un precio especifico para el Criterio"
      Label4.Text = "Definir ="
      ujj = 2
    End If
    ' Only one input panel is visible at a time, placed at the same spot. Returning to a
    ' percentage mode resets the fixed-price box to 0.
    If ujj = 2 Then
      PanelPorcent.Enabled = False
      PanelPorcent.Visible = False
      PanelPrecio.Visible = True
      PanelPrecio.Enabled = True
      PanelPrecio.Top = 61
      PanelPrecio.Left = 435
    Else
      PanelPrecio.Enabled = False
      PanelPrecio.Visible = False
      PanelPorcent.Visible = True
      PanelPorcent.Enabled = True
      PanelPorcent.Top = 61
      PanelPorcent.Left = 435
      txtpreciochange.Text = 0
    End If
  End Sub

  ''' <summary>
  ''' Opens a lookup dialog only for criteria 1 (department) and 5 (supplier). lbldestino and
  ''' lblaccion are set to the values the dialogs are shown with here.
  ''' </summary>
  Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
    'lblcriterio.text=1 para Departamento
    If Val(lblcriterio.Text) = 1 Then
      departa.lbldestino.Text = 2
      departa.CArgaLinea("select llinea, llinid  from linea order by llinea asc;")
      departa.ShowDialog()
    ElseIf Val(lblcriterio.Text) = 5 Then
      proveedor.lblaccion.Text = 6
      proveedor.ShowDialog()
    End If
  End Sub

  ''' <summary>
  ''' Criterion 5 filters by supplier. The text box is disabled, so its value and Tag come only from
  ''' the supplier dialog opened by Button3.
  ''' </summary>
  Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
    Me.lblcriterio.Text = 5
    Me.txtcriterio.Enabled = False
    Me.txtcriterio.Text = ""
    Me.Button3.Enabled = True
    Me.lblafect.Text = "Solo por Distribuidor"
  End Sub

  ''' <summary>
  ''' Same key filter as the percentage box, here for txtval1. txtval2 and txtpreciochange below use
  ''' the same filter.
  ''' </summary>
  Private Sub txtval1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtval1.KeyPress
    If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
    Select Case (e.KeyChar)
      Case "0" To "9", Chr(8)
      Case vbCr, ",", "."

      Case Else
        e.KeyChar = Chr(0)
    End Select
  End Sub

  Private Sub txtpreciochange_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpreciochange.KeyPress
    If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
    Select Case (e.KeyChar)
      Case "0" To "9", Chr(8)
      Case vbCr, ",", "."

      Case Else
        e.KeyChar = Chr(0)
    End Select
  End Sub
  Private Sub txtval2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtval2.KeyPress
    If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
    Select Case (e.KeyChar)
      Case "0" To "9", Chr(8)
      Case vbCr, ",", "."

      Case Else
        e.KeyChar = Chr(0)
    End Select
  End Sub

  Private Sub txtcriterio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcriterio.SelectedIndexChanged

  End Sub
  Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

  End Sub
  ''' <summary>
  ''' Each mode button sets its own tooltip text, title and icon on the shared tpl1 tooltip the
  ''' moment the pointer hovers over it.
  ''' </summary>
  Private Sub rbmas_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbmas.MouseHover
    tpl1.SetToolTip(Me.rbmas, "Aplica los cambios de aumento sobre los precios actuales" & vbNewLine & "Ejemplo: Precio 5000 (x 10% +) = 5500")
    tpl1.ToolTipTitle = "Aumentar precios sobre el total actual"
    tpl1.ToolTipIcon = ToolTipIcon.Info
  End Sub

  Private Sub rbmenos_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbmenos.MouseHover
    tpl1.SetToolTip(Me.rbmenos, "Aplica los cambios de disminución sobre los precios actuales" & vbNewLine & "Ejemplo: Precio 5000 (x 10% -) = 4500")
    tpl1.ToolTipTitle = "Disminuir precios sobre el total actual"
    tpl1.ToolTipIcon = ToolTipIcon.Info
  End Sub

  Private Sub rbpor_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbpor.MouseHover
    tpl1.SetToolTip(Me.rbpor, "Afecta los precios de venta al cambiar el porcentaje" & vbNewLine & "de costo, Ejemplo: Costo 5000 (Gananica % 30%) = 6500")
    tpl1.ToolTipTitle = "Cambia los porcentajes de ganancia"
    tpl1.ToolTipIcon = ToolTipIcon.Info
  End Sub

  ''' <summary>
  ''' The example shows that in fixed-value mode every selected price receives the same entered
  ''' value.
  ''' </summary>
  Private Sub rbset_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbset.MouseHover
    tpl1.SetToolTip(Me.rbset, "Aplica la definición establece precios sin variación" & vbNewLine & "Ejemplo: Diferentes Precios (= 5000) Todos = 5000")
    tpl1.ToolTipTitle = "Define los precios"
    tpl1.ToolTipIcon = ToolTipIcon.Info
  End Sub
End Class
