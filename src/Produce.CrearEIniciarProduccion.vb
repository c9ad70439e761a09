' Manages production orders on this form: it filters the history list by period, creates or edits
' a row in produce_list, loads a row back into the controls and starts a production. Edit mode is
' marked by cmdsalvar being enabled, and crear chooses between insert (0) and update (1) when
' saving. A save runs the validations, checks for duplicates with ObtieneIDProduce, writes through
' CrearVarios, then reloads the row with FindProduceNow and refreshes ListarProduccionesActivas.
' The database helpers share myData, myCommand, myAdapter and CoN; each one opens the connection
' with ConectaLe and closes it with CN_Close before the next helper runs. Status is stored as an
' integer that DevStatus turns into the label texts the handlers compare against.
Imports MySql.Data.MySqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Drawing.Printing

Partial Public Class Produce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns the period text into a filter code from 0 to 5, sets date1 to match, then reloads the
    ''' history list. date1 is disabled first and re-enabled only for the two "específico" options,
    ''' so the user can pick a date only in those cases. For example, "Del Mes anterior" with a cash
    ''' date of 15/03 gives date1 = 15/02 and filtro 1.
    ''' </summary>
    Sub escoger(ByVal donde As String)
        date1.Enabled = False
        Dim filtro As Int16
        If donde = "Del Mes anterior" Then
            ' The cash date shown on main is the reference point for every relative period.
            date1.Text = DateAdd(DateInterval.Month, -1, CDate(main.lblfecaja.Text))
            filtro = 1
        ElseIf donde = "Del Mes específico" Then
            date1.Enabled = True
            date1.Focus()
            filtro = 2
        ElseIf donde = "Del Año actual" Then
            date1.Text = main.lblfecaja.Text
            filtro = 3

        ElseIf donde = "Del Año anterior" Then
            date1.Text = DateAdd(DateInterval.Year, -1, CDate(main.lblfecaja.Text))
            filtro = 4
        ElseIf donde = "Del Año específico" Then
            filtro = 5
            date1.Enabled = True
            date1.Focus()
        Else
            filtro = 0
            date1.Text = main.lblfecaja.Text
        End If
        ' For the "específico" options this first call uses whatever date1 already holds; each
        ' later pick by the user triggers date1_ValueChanged, which reloads the list.
        ListarProduccionesHistoricas(date1.Value, filtro)

    End Sub

    Private Sub date1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles date1.ValueChanged
        ' Values set in code by escoger arrive while the picker has no focus, so they return here
        ' instead of calling escoger again.
        If Not date1.Focused Then
            Exit Sub
        End If
        ' lblwhere holds the period text chosen last, so a new date reruns the same filter.
        escoger(lblwhere.Text)
    End Sub

    Private Sub ToolStripButton8_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton8.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton9_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton9.Click
        SalirToolStripMenuItem.PerformClick()

    End Sub

    Private Sub tlformulas_Click(sender As System.Object, e As System.EventArgs) Handles tlformulas.Click
        ' The formula window is not offered while a production is being created or edited.
        If cmdsalvar.Enabled = True Then Exit Sub
        produceformula.lblaccion.Text = "Inicio"
        produceformula.Show()

    End Sub

    Private Sub db1_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles db1.MouseUp
        If db1.Rows.Count = 0 Then Exit Sub
        ' slrow keeps the grid row last chosen by mouse or keyboard, and laccion1 reads it.
        slrow = db1.CurrentRow.Index

    End Sub

    Private Sub db1_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As System.EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then Exit Sub
        laccion1()
    End Sub
    ''' <summary>
    ''' Loads the production whose id is in column 6 of the row in slrow, and switches to the second
    ''' tab only when that id was found.
    ''' </summary>
    Private Sub laccion1()

        If cmdsalvar.Enabled Then Exit Sub
        If Not FindProduceNow(Val(db1(6, slrow).Value)) Then Exit Sub
        TabControl1.SelectTab(1)

    End Sub

    ''' <summary>
    ''' Opens the formula picker modally with the action "ProcesosIN". When the final product code
    ''' label is non-empty after the dialog closes, it loads that product's data and the formula's
    ''' components.
    ''' </summary>
    Private Sub btnformula_Click(sender As System.Object, e As System.EventArgs) Handles btnformula.Click
        produceformula.Text = "Seleccione la formula para el proceso"
        produceformula.lblaccion.Text = "ProcesosIN"
        produceformula.ShowDialog()
        If lblcodprodfinal.Text <> "" Then
            GetValidaProdFinal(lblcodprodfinal.Text)
            GetProductsInReceta(Val(lblidreceta.Text))
            txtnameproduce.Focus()
        End If
    End Sub

    Private Sub Produce_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        db1.Focus()
    End Sub

    ''' <summary>
    ''' crear = 0 makes the next save an insert. The formula picker opens right away, and the button
    ''' states then put the form in edit mode.
    ''' </summary>
    Private Sub btnnew_Click(sender As System.Object, e As System.EventArgs) Handles btnnew.Click
        If cmdsalvar.Enabled Then Exit Sub
        crear = 0
        limpiarAqui()
        LocckCtrls(False)
        lblstatusprod.Text = "Producción sin iniciar"
        btnformula.PerformClick()

        btnnew.Enabled = False
        btnedit.Enabled = False
        btnkill.Enabled = False
        cmdsalvar.Enabled = True
        cmdcancel.Enabled = True
    End Sub

    ''' <summary>
    ''' Resets every field of the detail tab. Numeric labels go to 0 rather than empty so the Val
    ''' and CDbl calls elsewhere still parse them, and both locations default to "Existencia Local".
    ''' </summary>
    Private Sub limpiarAqui()
        lblidreceta.Text = 0
        lblnamereceta.Text = ""
        txtnameproduce.Text = ""
        lblidproduce.Text = 0
        lblcodprodfinal.Text = ""
        lbldescribefinal.Text = ""
        lbltipounidad.Text = ""
        lblqtyfinal.Text = 0
        lblproduceqtyfinal.Text = 0
        lblotr1.Text = 0
        lblotr2.Text = 0
        txtcant.Text = ""
        lblfechainicia.Text = ""
        lblfechafin.Text = ""
        txtlote.Text = ""
        txtfechavence.Text = ""
        lbltimestimated.Text = ""
        lblstatusprod.Text = "Nuevo"
        cmbubicaini.Text = "Existencia Local"
        cmbubicafin.Text = "Existencia Local"

    End Sub

    ''' <summary>
    ''' Passing True makes the text boxes read-only and enables the grids. The flag is then inverted
    ''' for the second group, so with False the texts become editable, the grids are disabled and
    ''' the location combos, expiry date and formula button are enabled.
    ''' </summary>
    Sub LocckCtrls(ByVal trueo As Boolean)
        txtnameproduce.ReadOnly = trueo
        txtcant.ReadOnly = trueo
        txtlote.ReadOnly = trueo
        db1.Enabled = trueo
        dbcomproduce.Enabled = trueo
        ' From here on trueo holds the opposite value, so the following controls always take the
        ' reverse state of the first group.
        If trueo = True Then trueo = False Else trueo = True
        cmbubicaini.Enabled = trueo
        cmbubicafin.Enabled = trueo
        txtfechavence.Enabled = trueo
        btnformula.Enabled = trueo

    End Sub

    ''' <summary>
    ''' Editing is refused for started, stopped or finished productions, so in practice only a
    ''' production not yet started, or a form with no production loaded, can be changed.
    ''' </summary>
    Private Sub btnedit_Click(sender As System.Object, e As System.EventArgs) Handles btnedit.Click
        If cmdsalvar.Enabled Then Exit Sub
        If lblstatusprod.Text = "Iniciada la producción" Then
            MsgBox("¡No puede modificar una producción que ya está en proceso!", MsgBoxStyle.Exclamation, "Producción en proceso")
            Exit Sub
        End If
        If lblstatusprod.Text = "Producción detenida" Then
            MsgBox("¡No puede modificar una producción que está detenida!", MsgBoxStyle.Exclamation, "Producción detenida")
            Exit Sub
        End If
        If lblstatusprod.Text = "Producción finalizada" Then
            MsgBox("¡No puede modificar una producción finalizada!", MsgBoxStyle.Exclamation, "Producción finalizada")
            Exit Sub
        End If
        ' crear = 1 makes the next save an UPDATE of the row whose id is in lblidproduce.
        crear = 1
        LocckCtrls(False)
        btnnew.Enabled = False
        btnedit.Enabled = False
        btnkill.Enabled = False
        cmdsalvar.Enabled = True
        cmdcancel.Enabled = True

    End Sub

    ''' <summary>
    ''' The checks run in order, and the first one that fails shows its message and stops the save
    ''' without leaving edit mode.
    ''' </summary>
    Private Sub cmdsalvar_Click(sender As System.Object, e As System.EventArgs) Handles cmdsalvar.Click
        If lblidreceta.Text = "" Then
            MsgBox("¡Debe escoger la formula de poducción!", MsgBoxStyle.Exclamation, "Datos incompletos")
            btnformula.Focus()
            Exit Sub
        End If
        If dbformulal.RowCount = 0 Then
            MsgBox("¡La formula no contiene ningun componente válido!", MsgBoxStyle.Exclamation, "Formula incompleta")
            btnformula.Focus()
            Exit Sub
        End If
        If txtnameproduce.Text = "" Then
            MsgBox("¡Debe especificar una descripción de la producción!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtnameproduce.Focus()
            Exit Sub
        End If
        If lbldescribefinal.Text = "" Then
            MsgBox("¡No existe vinculo al producto final a producir!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        If Not IsNumeric(txtcant.Text) Then
            MsgBox("¡Cantidad a producir Incorrecta!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtcant.Focus()
            Exit Sub
        End If
        If txtlote.Text = "" Then
            MsgBox("¡Debe especificar un número o secuencia personalizada para la producción!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtlote.Focus()
            Exit Sub
        End If
        If crear = 0 Then
            ' A production counts as a duplicate when it has the same final product, formula and
            ' lot number.
            If ObtieneIDProduce() > 0 Then
                MsgBox("¡No se puede crear esta producción, Ya existe una producción con estos datos!", MsgBoxStyle.Exclamation, "Producción existente")
                Exit Sub
            End If
            ' The name is uppercased, quotes are removed and it is cut to 150 characters. The
            ' quantity is parsed with CDbl and any comma is turned into a dot, so "2,5" on a
            ' comma-decimal system is stored as 2.5. The new row starts with status 1, the cash
            ' date as its start date, and both locations stored as integers from DevUbicaInt.
            If CrearVarios("INSERT INTO produce_list(plnombre,plformula,plfinalprod,plfinaluni,plfinalqty,pldateini,pldatefin,plnrolote,pldatevence,plcostoinicia,plcostofinal,pltotqtyused,plstatus,pllocaladd,plinforma) VALUES('" & MySqlHelper.EscapeString(Strings.Left(Replace(txtnameproduce.Text.ToUpper, "'", ""), 150)) & "'," & Val(lblidreceta.Text) & ",'" & MySqlHelper.EscapeString(Strings.Left(lblcodprodfinal.Text, 15)) & "'," & DevUbicaInt(cmbubicafin.Text) & "," & Replace(CDbl(txtcant.Text), ",", ".") & ",'" & main.lblfecaja.Text & "','" & lblfechafin.Text & "','" & MySqlHelper.EscapeString(Replace(txtlote.Text, "'", "")) & "','" & MySqlHelper.EscapeString(txtfechavence.Text) & "',0," & DevMedidaINT(lbltipounidad.Text) & ",0,1," & DevUbicaInt(cmbubicaini.Text) & ",'" & MySqlHelper.EscapeString(Strings.Left(lbldescribefinal.Text, 100)) & "');") = True Then
                ' The new id is found by running the duplicate query again, which now matches the
                ' row just inserted.
                lblidproduce.Text = ObtieneIDProduce()
                MsgBox("¡Producción creada Satisfactoriamente!", MsgBoxStyle.Information, "Producción Nueva")
            Else
                Exit Sub
            End If
        Else
            ' With no loaded id there is nothing to update, and the form stays in edit mode.
            If Val(lblidproduce.Text) = 0 Then
                Exit Sub
            Else
                ' The update leaves the status, the start date and the starting cost untouched.
                If CrearVarios("Update produce_list set plnombre='" & MySqlHelper.EscapeString(Strings.Left(Replace(txtnameproduce.Text.ToUpper, "'", ""), 150)) & "',plformula=" & Val(lblidreceta.Text) & ",plfinalprod='" & MySqlHelper.EscapeString(Strings.Left(lblcodprodfinal.Text, 15)) & "',plinforma='" & MySqlHelper.EscapeString(Strings.Left(lbldescribefinal.Text, 100)) & "',plfinaluni=" & DevUbicaInt(cmbubicafin.Text) & ",plfinalqty=" & Replace(CDbl(txtcant.Text), ",", ".") & ",plcostofinal=" & DevMedidaINT(lbltipounidad.Text) & ",plnrolote='" & MySqlHelper.EscapeString(Replace(txtlote.Text, "'", "")) & "',pldatevence='" & MySqlHelper.EscapeString(txtfechavence.Text) & "',pllocaladd=" & DevUbicaInt(cmbubicaini.Text) & " where plid=" & Val(lblidproduce.Text) & ";") = True Then
                    MsgBox("¡Producción editada Satisfactoriamente!", MsgBoxStyle.Information, "Producción en edición")
                Else
                    Exit Sub
                End If
            End If
        End If
        ' Only a successful insert or update reaches this point; it leaves edit mode and
        ' redisplays the saved row.
        crear = 0
        LocckCtrls(True)

        cmdsalvar.Enabled = False
        cmdcancel.Enabled = False
        btnnew.Enabled = True
        btnedit.Enabled = True
        btnkill.Enabled = True
        FindProduceNow(Val(lblidproduce.Text))
        ListarProduccionesActivas()
    End Sub
    ''' <summary>
    ''' Returns the plid of the first row matching final product, formula and lot. It returns 0 when
    ''' nothing matches, when the connection fails or when the query throws, so callers read 0 as
    ''' "none".
    ''' </summary>
    Friend Function ObtieneIDProduce() As Integer
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return 0
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select plid from produce_list where plfinalprod='" & MySqlHelper.EscapeString(lblcodprodfinal.Text) & "' and plformula=" & Val(lblidreceta.Text) & " and plnrolote='" & MySqlHelper.EscapeString(Replace(txtlote.Text, "'", "")) & "';"
        myAdapter.SelectCommand = myCommand

        Try
            Dim Id As Integer = 0
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                Id = Val(myData.Rows(0).Item("plid").ToString)
            End If
            CN_Close(CoN)
            Return Id
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Fills the detail controls from the produce_list row with this id and returns True when it
    ''' exists. When the row is missing it resets the fields and returns False.
    ''' </summary>
    Friend Function FindProduceNow(ByVal flcode As Integer) As Boolean
        ' Exit Function here returns the default value False.
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Function
        myData = New DataTable
        myCommand.Connection = CoN

        Try
            myCommand.CommandText = "select * from produce_list where plid=" & flcode & ";"
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)

            If myData.Rows.Count > 0 Then
                lblidproduce.Text = Val(myData.Rows(0).Item("plid").ToString)
                lblidreceta.Text = Val(myData.Rows(0).Item("plformula").ToString)
                txtnameproduce.Text = myData.Rows(0).Item("plnombre").ToString.ToUpper
                lblcodprodfinal.Text = myData.Rows(0).Item("plfinalprod").ToString.ToUpper
                txtcant.Text = Reemplazardecimales(myData.Rows(0).Item("plfinalqty").ToString)
                lblfechainicia.Text = myData.Rows(0).Item("pldateini").ToString
                lblfechafin.Text = myData.Rows(0).Item("pldatefin").ToString
                txtlote.Text = myData.Rows(0).Item("plnrolote").ToString
                txtfechavence.Text = myData.Rows(0).Item("pldatevence").ToString
                cmbubicaini.Text = DevUbicaSTR(Val(myData.Rows(0).Item("pllocaladd").ToString))
                cmbubicafin.Text = DevUbicaSTR(Val(myData.Rows(0).Item("plfinaluni").ToString))
                lbltimestimated.Text = 0
                lblstatusprod.Text = DevStatus(Val(myData.Rows(0).Item("plstatus").ToString))

                ' The connection is closed before the helper calls below, because they open it
                ' again and reuse the same shared data objects.
                CN_Close(CoN)

                GetNameReceta(Val(lblidreceta.Text))
                GetValidaProdFinal(lblcodprodfinal.Text)
                ' The total to produce is the number of productions times the per-formula quantity
                ' in lblqtyfinal; for example, 3 × 2.5 gives 7.5.
                lblproduceqtyfinal.Text = CDbl(txtcant.Text) * CDbl(lblqtyfinal.Text)
                GetProductsInReceta(Val(lblidreceta.Text))
                ListarProductsInProcess(Val(lblidproduce.Text))

                btnedit.Enabled = True
                btnkill.Enabled = True
                btnaplic.Enabled = True
                Return True
            Else
                lblidproduce.Text = 0
                lblidreceta.Text = 0
                txtnameproduce.Text = ""
                lblcodprodfinal.Text = ""
                lbldescribefinal.Text = ""
                lbltipounidad.Text = ""
                lblotr1.Text = 0
                lblotr2.Text = 0
                txtcant.Text = ""
                lblfechainicia.Text = ""
                lblfechafin.Text = ""
                cmbubicaini.Text = DevUbicaSTR(0)
                cmbubicafin.Text = DevUbicaSTR(0)
                txtlote.Text = ""
                txtfechavence.Text = ""
                lbltimestimated.Text = 0
                lblstatusprod.Text = DevStatus(0)
                lblproduceqtyfinal.Text = 0

                CN_Close(CoN)
                GetNameReceta(0)
                GetProductsInReceta(0)
                ListarProductsInProcess(0)

                ' Edit and delete stay enabled even when no row was found, while btnaplic is only
                ' enabled for an existing production.
                btnedit.Enabled = True
                btnkill.Enabled = True
                btnaplic.Enabled = False
                Return False
            End If

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Maps the stored plstatus code to the text the handlers compare against. Any other code,
    ''' including 0, gives "No Existe producción".
    ''' </summary>
    Function DevStatus(ByVal ilo As Integer) As String
        If ilo = 1 Then Return "Producción sin iniciar"
        If ilo = 2 Then Return "Iniciada la producción"
        If ilo = 3 Then Return "Producción detenida"
        If ilo = 4 Then Return "Producción finalizada"
        Return "No Existe producción"
    End Function

    ''' <summary>
    ''' Needs a loaded production and no edit in progress. Only a production not yet started does
    ''' any work; a stopped one skips straight to the reload, and any other status returns.
    ''' </summary>
    Private Sub btniniciarproceso_Click(sender As System.Object, e As System.EventArgs) Handles btniniciarproceso.Click
        If cmdsalvar.Enabled Then Exit Sub
        If Val(lblidproduce.Text) = 0 Then Exit Sub
        If lblstatusprod.Text = "Iniciada la producción" Or lblstatusprod.Text = "Producción finalizada" Then
            MsgBox("¡No puede iniciar una producción finalizada o en proceso!", MsgBoxStyle.Exclamation, lblstatusprod.Text)
            Exit Sub
        End If
        Dim f = MsgBox("¿Desea iniciar el proceso de " & txtcant.Text & " Producciones de " & Strings.Left(lbldescribefinal.Text, 30) & " Equivalente a (" & lblproduceqtyfinal.Text & ") " & lbltipounidad.Text & "?", vbQuestion + vbYesNo, "Iniciar producción")
        If f = vbNo Then
            Exit Sub
        End If
        If lblstatusprod.Text = "Producción sin iniciar" Then
            'Revisamos el inventario para ver las existencias en las diferentees bodegas destino
            If RevisarProductsAIncluir(CDbl(txtcant.Text), cmbubicaini.Text) = False Then
                MsgBox("¡Existen componentes en la formula que no tienen existencia o No existen en el inventario!", MsgBoxStyle.Exclamation, "Incosistencia de formula")
                Exit Sub
            End If
            'Procedemos a registrar la producción
            If SET_IniciaProduceNew(CDbl(txtcant.Text), cmbubicaini.Text) = False Then
                MsgBox("¡No se pudo iniciar el proceso de producción, hay errores en los componentes de la formula!", MsgBoxStyle.Exclamation, "Incosistencia en el proceso")
                Exit Sub
            End If
            ' Marks the row as started (status 2) with the cash date as its start date and an
            ' estimated end date. The starting cost and total quantity used are read from
            ' lblcostosactuales and lblmedidas.Tag as they stand after the two preceding calls,
            ' with commas turned into dots for the SQL.
            If CrearVarios("Update produce_list set plstatus=2,pldateini='" & main.lblfecaja.Text & "',pldatefin='" & DevFechaEstime(main.lblfecaja.Text, Val(lbltimestimated.Text)) & "',plcostoinicia=" & Replace(CDbl(lblcostosactuales.Text), ",", ".") & ",pltotqtyused=" & Replace(CDbl(lblmedidas.Tag), ",", ".") & " where plid=" & Val(lblidproduce.Text) & ";") = True Then
                MsgBox("¡Producción Iniciada Satisfactoriamente!", MsgBoxStyle.Information, "Producción Iniciada")
            Else
                Exit Sub
            End If
        ElseIf lblstatusprod.Text = "Producción detenida" Then
        Else
            Exit Sub
        End If
        ' Reloading from the database shows the new status and dates.
        FindProduceNow(Val(lblidproduce.Text))
        ListarProduccionesActivas()
    End Sub


    ''' <summary>
    ''' Looks up the product by code and fills its unit, description and two amount labels. If the
    ''' code is not found, those labels are cleared to empty or 0; if the query throws, only the
    ''' connection is closed and the labels keep their previous values.
    ''' </summary>
    Sub GetValidaProdFinal(ByVal flcode As String)
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Sub
        myData = New DataTable
        myCommand.Connection = CoN

        Try
            myCommand.CommandText = "select pdescribe,pmedida,pgastos,pdesc1 from productos where pcode='" & MySqlHelper.EscapeString(flcode) & "';"
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)

            If myData.Rows.Count > 0 Then
                lbltipounidad.Text = myData.Rows(0).Item("pmedida").ToString
                lbldescribefinal.Text = myData.Rows(0).Item("pdescribe").ToString
                lblotr1.Text = Reemplazardecimales(myData.Rows(0).Item("pgastos").ToString)
                lblotr2.Text = Reemplazardecimales(myData.Rows(0).Item("pdesc1").ToString)

                CN_Close(CoN)
            Else
                CN_Close(CoN)
                lbltipounidad.Text = ""
                lbldescribefinal.Text = ""
                lblotr1.Text = 0
                lblotr2.Text = 0
            End If

        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub
End Class
