' Customer maintenance form: it finds, shows, creates and edits customer records, and lists each
' customer's outstanding documents with their totals. On load it fills the combo lists for the
' value of MyCodeCountry and builds the grid columns. A search runs FindClientes, which fills the
' shared myData table and copies its first row into the fields with mi_cargaClientes. It then
' calls Buscar_ldeudas, which refills myData with the customer's documents and ends in sumadeudas.
' Because CoN, myCommand, myAdapter and myData are shared, a customer row must be copied out
' before the debt query replaces it. The New and Edit menus unlock the fields with
' clientes_block(False), enable save and cancel, and set Toacc to 0 or 1.
Partial Public Class Clientes
  Inherits System.Windows.Forms.Form

  Private Sub Cliente_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    Label113.BackColor = MyColorDordaBex
    Panel2.BackColor = MyColorDordaBex
    ' Each money caption ends with the currency text in Mone, so the labels match the grid headers
    ' built below.
    Label7.Text = "Limite de Crédito " & Mone.ToString
    Label24.Text = "Deuda Creditos " & Mone.ToString
    Label48.Text = "Total doc. por Cobrar " & Mone.ToString
    Label51.Text = "Total Pagado " & Mone.ToString
    Label53.Text = "Total Saldo Actual " & Mone.ToString
    Label14.Text = "Total Comprado " & Mone.ToString
    Label15.Text = "Saldo a Favor " & Mone.ToString

    cmbidentifica.Items.Clear()
    cmbjuridica.Items.Clear()
    cmbcontribuye.Items.Clear()
    ' Each branch fills the three lists with different entries, so a stored code shown later
    ' through the Dev*STR helpers depends on this setup. Any value not named here gets one
    ' identification entry, IDpais.
    If MyCodeCountry = 170 Then
      cmbidentifica.Items.Add("Registro Civil")
      cmbidentifica.Items.Add("Tarjeta de Identidad")
      cmbidentifica.Items.Add("Cédula de Ciudadanía")
      cmbidentifica.Items.Add("Tarjeta de Extranjería")
      cmbidentifica.Items.Add("Cédula de Extranjería")
      cmbidentifica.Items.Add("NIT")
      cmbidentifica.Items.Add("Pasaporte")
      cmbidentifica.Items.Add("Documento de Identificación Extranjero")
      cmbcontribuye.Items.Add("Simplificado")
      cmbcontribuye.Items.Add("Común")
      cmbjuridica.Items.Add("Persona Natural")
      cmbjuridica.Items.Add("Persona Jurídica")
    ElseIf MyCodeCountry = 32 Then
      cmbcontribuye.Items.Add("I = Responsable Inscripto")
      cmbcontribuye.Items.Add("N = No Responsable")
      cmbcontribuye.Items.Add("M = Monotributista")
      cmbcontribuye.Items.Add("E = Exento")
      cmbcontribuye.Items.Add("F = Consumidor Final")
      cmbcontribuye.Items.Add("T = Monotributista Social")
      cmbcontribuye.Items.Add("P = Monotributo Trabajador Independiente Promovido")
      cmbcontribuye.Items.Add("U = No Categorizado")
      cmbidentifica.Items.Add(IDpais.ToString)
      cmbjuridica.Items.Add("Persona Natural")
      cmbjuridica.Items.Add("Persona Jurídica")

    ElseIf MyCodeCountry = 862 Then
      cmbcontribuye.Items.Add("No Aplica")
      cmbidentifica.Items.Add(IDpais.ToString)
      cmbidentifica.Items.Add("Cédula")
      cmbidentifica.Items.Add("Pasaporte")
      cmbjuridica.Items.Add("Persona Natural")
      cmbjuridica.Items.Add("Persona Jurídica")
    Else
      cmbcontribuye.Items.Add("No Aplica")
      cmbidentifica.Items.Add(IDpais.ToString)

      ' Only the fallback branch preselects the identification text, because its list holds that
      ' single entry.
      cmbidentifica.Text = IDpais.ToString

      cmbjuridica.Items.Add("Persona Natural")
      cmbjuridica.Items.Add("Persona Jurídica")
   End If

    lblinforma.Text = ""
    Label3.Text = "Por " & IDpais.ToString

    cmbmoving.Items.Clear()
    cmbmoving.Items.Add("HOY")
    cmbmoving.Items.Add("AYER")
    cmbmoving.Items.Add("MES ACTUAL")
    cmbmoving.Items.Add("MES ANTERIOR")

    date1.Text = main.lblfecaja.Text
    date2.Text = main.lblfecaja.Text

    dbg1.Columns.Clear()

    dbg1.Columns.Clear()

    ' The first argument becomes the column name and the second its header. Later code reads cells
    ' by position, so this order must match the order of values added to rows.
    dbg1.Columns.Add(0, "Fecha")
    dbg1.Columns.Add(1, "Tipo")
    dbg1.Columns.Add(2, "Pedido")
    dbg1.Columns.Add(3, "N. Documento")
    dbg1.Columns.Add(4, "Hora")
    dbg1.Columns.Add(5, "Condición")
    dbg1.Columns.Add(6, "Total " & Mone.ToString)
    dbg1.Columns.Add(7, "Equipo")
    dbg1.Columns.Add(8, "ID Vend")
    dbg1.Columns.Add(9, "Vendedor")
    dbg1.Columns.Add(10, "Caducidad")
    dbg1.Columns.Add(11, "Cobros")
    ' The Cobros column stays in the grid but is hidden from the user.
    dbg1.Columns(11).Visible = False

    SumarHistoricos()

    If MyCodeCountry = 862 Then
      ValidarInformaciónAnteElFiscoToolStripMenuItem.Visible = True
    End If

    ' A label still holding "0" means no customer has been loaded, so the fields are reset to
    ' their blank defaults.
    If lblidcl.Text = "0" Then mi_cargaClientes(False)
    Me.Location = New Point(6, 7)
  End Sub

  Private Sub NuevoClienteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NuevoClienteToolStripMenuItem.Click
    ' An enabled save button means a create or edit is already in progress, so a second one cannot
    ' start.
    If cmdsalvar.Enabled = True Then
      Exit Sub
    End If
    Dim dd As Integer = MsgBox("¿Desea crear un nuevo Cliente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Clientes")
    If dd = vbNo Then Exit Sub
    ' This unlocks the inputs, and the next call blanks them. The customer id label then becomes
    ' empty, which the Edit menu treats as no customer loaded.
    clientes_block(False)

    mi_cargaClientes(False)
    chkstatus.Checked = True
    txtlimite.Text = 0
    txtdesdef.Text = main.lblfecaja.Text
    txtcompraf.Text = ""
    txtfcredito.Text = ""
    txtultimabs.Text = 0
    txtrecordbs.Text = 0
    txtafavor.Text = 0

    cmdsalvar.Enabled = True
    cmdcancel.Enabled = True
    txtsearch.Enabled = False

    ' Toacc tells a new customer (0) from an edit (1), as set in
    ' EditarClienteToolStripMenuItem_Click.
    toton = True
    Toacc = 0

    lblinforma.Text = "¡Nuevo Cliente!"
    tab2.SelectTab(0)
    cmbidentifica.Focus()
  End Sub
  ''' <summary>
  ''' Looks up customers by one key and returns True when at least one row is found. An empty key
  ''' leaves at once with the default False. buscaBy picks the filter: 0 by id, 1 by crif with
  ''' dashes removed, 2 by exact name, 3 by name prefix. Any other value adds no filter and loads
  ''' the first row of the whole table.
  ''' </summary>
  Friend Function FindClientes(ByVal bfind As String, ByVal buscaBy As Int16) As Boolean

    If bfind = "" Then
      Exit Function
    Else
      ' Dots and dashes are stripped from the key, so "J-12.345.678" becomes "J12345678". On the
      ' column side only dashes are removed, so a stored value that contains dots does not match.
      bfind = Replace(Trim(bfind), ".", "")
      bfind = Replace((bfind), "-", "")
    End If
    If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
      Exit Function
    End If
    myData = New DataTable
    myCommand.Connection = CoN

    Dim xhand As String = ""

    If buscaBy = 0 Then
      xhand = " where cid = @bfind"
    ElseIf buscaBy = 1 Then
      xhand = " Where replace(crif,'-','') = @bfind"
    ElseIf buscaBy = 2 Then
      xhand = " where cnombre = @bfind"
    ElseIf buscaBy = 3 Then
      xhand = " where cnombre like concat(@bfind, '%')"
    End If

    myCommand.CommandText = "select * FROM clientes" & xhand & ";"
    myCommand.Parameters.Clear()
    ' The key is bound as a parameter rather than joined into the SQL text. This holds for the
    ' prefix search as well, where concat appends the wildcard.
    myCommand.Parameters.AddWithValue("@bfind", bfind)

    myAdapter.SelectCommand = myCommand

    Try
      myAdapter.Fill(myData)
      myCommand.Parameters.Clear()

      ' On a miss the fields keep whatever they showed before, and the message shows at most the
      ' first 10 characters of the key.
      If myData.Rows.Count() = 0 Then
        CN_Close(CoN)
        lblinforma.Text = "¡No Existe " & Strings.Left(bfind, 10) & " ...!"

        Return False
      Else
        lblinforma.Text = "¡Encontrado (" & Strings.Left(bfind, 10) & ") ...!"
      End If

      ' This must run before Buscar_ldeudas, which replaces myData. When several rows match, for
      ' example in a prefix search, only the first is shown.
      mi_cargaClientes(True)
      CN_Close(CoN)

      ' The id used here is the one mi_cargaClientes has just written into lblidcl.
      Buscar_ldeudas(lblidcl.Text)
      dbg1.Rows.Clear()

      Return True

    Catch ex As Exception
      ' Any failure clears the fields, so the form is not left with a partly loaded customer.
      CN_Close(CoN)
      mi_cargaClientes(False)
      lblinforma.Text = ""
      MsgBox(ex.Message, MsgBoxStyle.Critical, "Clientes")
      Return False
    End Try

  End Function
  ''' <summary>
  ''' With okfind True it copies row 0 of myData into the controls, so myData must hold at least one
  ''' row. With False it resets every field to the defaults of a new customer and empties the debt
  ''' grid.
  ''' </summary>
  Private Sub mi_cargaClientes(ByVal okfind As Boolean)
    If okfind Then
      lblidcl.Text = myData.Rows(0).Item("cid").ToString
      txtrif.Text = Replace(myData.Rows(0).Item("crif").ToString, "-", "")
      txtnombre.Text = myData.Rows(0).Item("cnombre").ToString.ToUpper
      txtdir.Text = myData.Rows(0).Item("cdireccion").ToString
      txttel.Text = myData.Rows(0).Item("ctelefono").ToString
      txtemail.Text = myData.Rows(0).Item("ccorreo").ToString
      txtobserva.Text = myData.Rows(0).Item("cobservaciones").ToString
      ' The text of cestado is converted implicitly to a CheckState, so it must hold a number such
      ' as 0 or 1.
      chkstatus.CheckState = myData.Rows(0).Item("cestado").ToString
      txtidvende.Text = myData.Rows(0).Item("cidvende").ToString
      txtvenden.Text = myData.Rows(0).Item("cvende1").ToString
      chkvendei.CheckState = Val(myData.Rows(0).Item("civendefijo").ToString)

      chkagente.CheckState = Val(myData.Rows(0).Item("caplicaiva").ToString)
      chkfacturalibre.CheckState = Val(myData.Rows(0).Item("cvendesimp").ToString)


      ' The money columns are read as text, adjusted by Reemplazardecimales, parsed with CDbl and
      ' rounded to DecTot digits. The limit field is filled from cpagado.
      txtlimite.Text = Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("cpagado").ToString)), DecTot)
      txtidgrupo.Text = Val(myData.Rows(0).Item("cigrupo").ToString)

      txtdesdef.Text = myData.Rows(0).Item("cfechainicio").ToString
      txtcompraf.Text = myData.Rows(0).Item("cfechaulcompra").ToString
      txtfcredito.Text = myData.Rows(0).Item("cfechapago").ToString
      txtrecordbs.Text = Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("ccompras").ToString)), DecTot)
      txtultimabs.Text = Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("cultimacompra").ToString)), DecTot)
      txtdeuda.Text = Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("cdeuda").ToString)), DecTot)
      txtafavor.Text = Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("ciafavor").ToString)), DecTot)

      txtgrupo.Text = ""
      ' Stored numeric codes are turned into list text, and Val makes a missing or non-numeric
      ' code 0.
      cmbjuridica.Text = DevJuridicoSTR(Val(myData.Rows(0).Item("cjuridic").ToString))
      cmbidentifica.Text = DevIdentificaSTR(Val(myData.Rows(0).Item("cidentifica").ToString))
      cmbcontribuye.Text = DevContribuyeSTR(Val(myData.Rows(0).Item("ccontribuy").ToString))

    Else
      txtnombre.Text = ""
      lblidcl.Text = ""
      txtrif.Clear()

      txtdir.Clear()
      txttel.Clear()
      txtemail.Clear()
      txtobserva.Clear()
      chkstatus.CheckState = CheckState.Checked
      txtidvende.Clear()
      txtvenden.Clear()
      chkvendei.CheckState = CheckState.Unchecked
      chkagente.CheckState = CheckState.Unchecked
      chkfacturalibre.CheckState = CheckState.Unchecked

      txtlimite.Text = 0
      txtidgrupo.Clear()
      cmbjuridica.Text = DevJuridicoSTR(0)
      cmbidentifica.Text = DevIdentificaSTR(0)
      cmbcontribuye.Text = DevContribuyeSTR(0)
      txtdesdef.Text = ""
      txtcompraf.Text = ""
      txtfcredito.Text = ""
      txtrecordbs.Text = 0
      txtultimabs.Text = 0
      txtgrupo.Text = ""
      txtdeuda.Text = 0
      txtafavor.Text = 0

      db1.Rows.Clear()
    End If

  End Sub

  ''' <summary>
  ''' True locks the form for viewing and False unlocks it for editing. Text boxes take the flag as
  ''' ReadOnly, while combos and checkboxes take its inverse as Enabled.
  ''' </summary>
  Private Sub clientes_block(ByVal truep As Boolean)
    txtnombre.ReadOnly = truep
    txtrif.ReadOnly = truep
    txtdir.ReadOnly = truep
    txttel.ReadOnly = truep
    txtemail.ReadOnly = truep
    txtobserva.ReadOnly = truep

    txtdir.ReadOnly = truep
    txtlimite.ReadOnly = truep

    ' Enabled has the opposite sense to ReadOnly, so the flag is flipped before it is applied to
    ' those controls.
    If truep = False Then
      truep = True
    Else
      truep = False
    End If
    cmbjuridica.Enabled = truep
    cmbidentifica.Enabled = truep
    cmbcontribuye.Enabled = truep
    chkstatus.Enabled = truep

    chkagente.Enabled = truep
    chkfacturalibre.Enabled = truep


    txtvenden.Enabled = truep
    chkstatus.Enabled = truep
    Button1.Enabled = truep

  End Sub

  ''' <summary>
  ''' Enter searches by crif (mode 1). The text is checked before the key is added, and keys are
  ''' ignored while a create or edit is open.
  ''' </summary>
  Private Sub txtsearch_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress
    If txtsearch.Text = "" Then
      Exit Sub
    End If
    If cmdsalvar.Enabled = True Then
      Exit Sub
    ElseIf e.KeyChar = ChrW(Keys.Enter) Then
      FindClientes(txtsearch.Text, 1)
    End If
  End Sub

  Private Sub chkvendei_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkvendei.CheckedChanged
    ' The seller button can be used only while the fixed-seller box is checked.
    btnvende.Enabled = chkvendei.Checked
  End Sub
  Private Sub EditarClienteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EditarClienteToolStripMenuItem.Click
    If cmdsalvar.Enabled = True Then
      Exit Sub
    End If
    ' Edit needs a loaded customer, and an empty or zero id label stops it.
    If Val(lblidcl.Text) = 0 Then
      Exit Sub
    End If
    Dim dd As Integer = MsgBox("¿Desea Modificar los datos de este Cliente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Clientes")
    If dd = vbNo Then Exit Sub
    ' HRespA is cleared first, so the edit goes on only if it is True after the call to Seguro.
    HRespA = False
    Seguro(5, "")
    If HRespA = False Then Exit Sub
    clientes_block(False)

    cmdsalvar.Enabled = True
    cmdcancel.Enabled = True

    txtsearch.Enabled = False


    toton = True
    Toacc = 1

    lblinforma.Text = "¡Modificar Cliente!"
    tab2.SelectTab(0)
    txtrif.Focus()
  End Sub
  Private Sub txtlimite_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtlimite.KeyPress
    ' A dot or comma is first mapped through Cambiadecimales. The result is then accepted only if
    ' it is a comma, along with digits, Backspace and Enter.
    If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
    Select Case e.KeyChar
      Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter), ","
        'Aquí determinamos que se admiten los números del (0..9), la "coma" un "retroceso" y un "ENTER"
      Case Else
        e.KeyChar = Chr(0) 'y que no se admita nada más.
    End Select
  End Sub
  Private Sub txtdeuda_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeuda.KeyPress
    ' Uses the same key filter as the credit limit box.
    If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
    Select Case e.KeyChar
      Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter), ","
        'Aquí determinamos que se admiten los números del (0..9), la "coma" un "retroceso" y un "ENTER"
      Case Else
        e.KeyChar = Chr(0) 'y que no se admita nada más.
    End Select
  End Sub
  ''' <summary>
  ''' Enter moves focus through name, address, phone, email and notes to the taxpayer combo, and
  ''' from crif to the legal type combo.
  ''' </summary>
  Private Sub txtnombre_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtnombre.KeyPress
    If e.KeyChar = ChrW(Keys.Enter) Then
      txtdir.Focus()
    End If
  End Sub
  Private Sub txtrif_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtrif.KeyPress
    If e.KeyChar = ChrW(Keys.Enter) Then cmbjuridica.Focus()
  End Sub
  Private Sub txtdir_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdir.KeyPress
    If e.KeyChar = ChrW(Keys.Enter) Then
      txttel.Focus()
    End If
  End Sub
  Private Sub txttel_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txttel.KeyPress
    If e.KeyChar = ChrW(Keys.Enter) Then txtemail.Focus()
  End Sub
  Private Sub txtemail_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtemail.KeyPress
    If e.KeyChar = ChrW(Keys.Enter) Then
      txtobserva.Focus()

    End If
  End Sub
  Private Sub txtobserva_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtobserva.KeyPress
    If e.KeyChar = ChrW(Keys.Enter) Then cmbcontribuye.Focus()

  End Sub
  ''' <summary>
  ''' Lists the documents in lugarprod whose ljid equals the given customer id. Columns are rebuilt
  ''' on every call, so a zero or non-numeric id leaves an empty grid with headers.
  ''' </summary>
  Private Sub Buscar_ldeudas(ByVal varFD As String)
    db1.Columns.Clear()
    db1.Columns.Add(0, "ID Cliente")
    db1.Columns.Add(1, "N. Doc.")
    db1.Columns.Add(2, "Emitida")
    db1.Columns.Add(3, "Vence")
    db1.Columns.Add(4, "Tipo")
    db1.Columns.Add(5, "Total " & Mone.ToString)
    db1.Columns.Add(6, "A favor " & Mone.ToString)
    db1.Columns.Add(7, "Pagado " & Mone.ToString)
    db1.Columns.Add(8, "Actual " & Mone.ToString)
    db1.Columns.Add(9, "Equipo")
    db1.Columns.Add(10, "Status")
    db1.Columns.Add(11, "Vendedor")
    db1.Columns.Add(12, "Caducidad")
    db1.Columns.Add(13, "Detalle")
    db1.Columns.Add(14, "key")

    db1.Columns(0).Width = 70
    db1.Columns(1).Width = 70

    If Val(varFD) = 0 Then
      Exit Sub
    End If
    If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
      Exit Sub
    End If

    myData = New DataTable
    myCommand.Connection = CoN

    myCommand.CommandText = "select ljid, ljdoc, ljfecha, ljfechavence, ljclave, ljtotal, ljafavor, ljequipo, ljstatus, ljvendeid, ljnCliente, ljrec, ljdebe, ljotros, ljbool, lyo" &
      " from lugarprod where ljid = @idcl ;"
    myCommand.Parameters.Clear()
    myCommand.Parameters.AddWithValue("@idcl", varFD)

    myAdapter.SelectCommand = myCommand
    Dim x As Integer, p As Int16, aux As String
    Try
      myAdapter.Fill(myData)
      myCommand.Parameters.Clear()
      db1.Rows.Clear()
      If myData.Rows.Count > 0 Then
        For x = 0 To myData.Rows.Count - 1
          ' When the cash date in lblfecaja is later than the due date, Compare returns a positive
          ' value and the document is "Vencida". A due date equal to or after the cash date is "A
          ' Tiempo".
          If DateTime.Compare(eformatTime(main.lblfecaja.Text), eformatTime(myData.Rows(x).Item("ljfechavence").ToString)) > 0 Then
            aux = "Vencida"
          Else
            aux = "A Tiempo"
          End If

          ' Values are added in column order: ljrec goes to Pagado, ljdebe to Actual, the overdue
          ' text to Caducidad, ljnCliente to Detalle and lyo to key.
          db1.Rows.Add(myData.Rows(x).Item("ljid").ToString,
                         myData.Rows(x).Item("ljdoc").ToString,
                         myData.Rows(x).Item("ljfecha").ToString,
                         myData.Rows(x).Item("ljfechavence").ToString,
                         myData.Rows(x).Item("ljclave").ToString,
                         Math.Round(CDbl(Reemplazardecimales(myData.Rows(x).Item("ljtotal").ToString)), DecTot),
                         Math.Round(CDbl(Reemplazardecimales(myData.Rows(x).Item("ljafavor").ToString)), DecTot),
                         Math.Round(CDbl(Reemplazardecimales(myData.Rows(x).Item("ljrec").ToString)), DecTot),
                           Math.Round(CDbl(Reemplazardecimales(myData.Rows(x).Item("ljdebe").ToString)), DecTot),
                           myData.Rows(x).Item("ljequipo").ToString,
                         myData.Rows(x).Item("ljstatus").ToString,
                         myData.Rows(x).Item("ljvendeid").ToString,
                         aux,
                         myData.Rows(x).Item("ljnCliente").ToString,
                         myData.Rows(x).Item("lyo").ToString)
          ' Overdue rows are painted red with white text across every column.
          If aux = "Vencida" Then
            For p = 0 To db1.ColumnCount - 1
              db1.Item(p, db1.RowCount - 1).Style.BackColor = Color.Red
              db1.Item(p, db1.RowCount - 1).Style.ForeColor = Color.White
            Next
          End If
        Next
        CN_Close(CoN)
        ' Advanced editing is enabled only when the debt loaded into txtdeuda is positive. Nothing
        ' here disables it again.
        If CDbl(txtdeuda.Text) > 0 Then ModificaciónAvanzadaToolStripMenuItem.Enabled = True

      Else
        CN_Close(CoN)
      End If
      DBPago.Columns.Clear()
      DBPago.Rows.Clear()
      ' iAbrir_CLP is called once for each listed document, with the customer id and the number
      ' from column 1.
      For x = 0 To db1.RowCount - 1
        iAbrir_CLP(lblidcl.Text, db1.Item(1, x).Value)
      Next
      sumadeudas()
      dbpagohis.Rows.Clear()
    Catch ex As Exception
      ' On error the grid and its totals are cleared, so stale documents are not left on screen.
      db1.Rows.Clear()
      sumadeudas()
      dbpagohis.Rows.Clear()
      CN_Close(CoN)
      MsgBox(ex.Message, MsgBoxStyle.Critical, "Clientes")

    End Try

  End Sub
  ''' <summary>
  ''' Sums column 5 (Total) and column 7 (Pagado) and shows the balance as their difference, each
  ''' with two decimals. Cells that are not numeric are skipped, and an empty grid leaves all three
  ''' at 0. For example, totals 100 and 50 with payments 30 and 0 give 150.00, 30.00 and 120.00.
  ''' </summary>
  Public Sub sumadeudas()
    lbldocstotal.Text = 0   'fvtotdoc
    lblpagadoinf.Text = 0    'fvrec
    lblsaldoinf.Text = 0     'fvdebe
    If db1.RowCount = 0 Then Exit Sub
    Dim total() As Double
    ReDim total(2)
    Dim p As Int32
    For p = 0 To db1.RowCount - 1
      If IsNumeric(db1(5, p).Value) Then total(0) += CDbl(db1(5, p).Value)
      If IsNumeric(db1(7, p).Value) Then total(1) += CDbl(db1(7, p).Value)
    Next
    lbldocstotal.Text = Format(total(0), "0.00")
    lblpagadoinf.Text = Format(total(1), "0.00")
    lblsaldoinf.Text = Format(total(0) - total(1), "0.00")
  End Sub
End Class
