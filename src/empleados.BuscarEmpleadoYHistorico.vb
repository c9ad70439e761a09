' Looks up one employee by tax ID in the MySQL employes table and copies that row into the form's
' controls, then loads the employee's payment history from a tab-separated text file. Another
' method appends lines to that file, and a third fills a grid of salary profiles with daily and
' hourly costs worked out from them. The database methods share the form-level CoN, myCommand,
' myAdapter and myData, opening with ConectaLe and closing with CN_Close before they return. The
' history reader and writer both use VB file number 1, so their calls must not overlap.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Partial Public Class empleados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when a row was found and every control was filled. It returns False on a
    ''' failed connection, when no row is found, or on any exception. An empty argument exits at
    ''' once with the default False, before any of the form is touched.
    ''' </summary>
    Public Function FindEmploy(ByVal bfind As String) As Boolean

        If bfind = "" Then
            Exit Function
        End If
        ' Trims, then strips dots and dashes, so "V-12.345.678" becomes "V12345678".
        ' AbrirHistoricodePagoEmpleados normalizes the same way, so the database key and the
        ' history filename agree.
        bfind = Replace(Trim(bfind), ".", "")
        bfind = Replace(bfind, "-", "")
        ' The form is cleared before connecting, so a failed search still leaves it empty, with
        ' icons off and only new-employee creation enabled.
        iconosact(False)
        Lclear()
        tlnuevoemp.Enabled = True
        BloquearPanelesdeRecibo(False)


        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            FindEmploy = False
            Exit Function
        End If
        myData = New DataTable
        myCommand.Connection = CoN
        ' The ID is passed as a parameter rather than joined into the SQL. Only Rows(0) is read
        ' below.
        myCommand.CommandText = "select * from employes where emrif = @emrif;"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@emrif", bfind)
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            ' The connection is closed before the early return, because the not-found path skips
            ' the CN_Close further down.
            If myData.Rows.Count = 0 Then
                CN_Close(CoN)
                lblestado.Text = "Empleado No Encontrado"
                FindEmploy = False
                Exit Function
            End If
            lblestado.Text = "Empleado Encontrado"
            cmbperiodo.Text = myData.Rows(0).Item("emperiod").ToString
            txtperiodoAntes.Text = myData.Rows(0).Item("emperi1").ToString
            TXTPERIODITO.Text = Val(myData.Rows(0).Item("emince").ToString)
            txtfecini.Text = myData.Rows(0).Item("emfechainicio").ToString
            txtFechaPeriA.Text = myData.Rows(0).Item("emfechaotra").ToString
            txtFechaUltpago.Text = myData.Rows(0).Item("emfechacobro").ToString
            txtfechapresta.Text = myData.Rows(0).Item("emfechafalta").ToString
            TXTFECHAVACACION.Text = myData.Rows(0).Item("emfechavacaciones").ToString
            ' Amounts go through Reemplazardecimales before CDbl and are rounded to decTot places,
            ' so with decTot = 2 a stored 1234.567 shows as 1234.57.
            txtquincena.Text = Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("emotro").ToString)), decTot)
            txtsueldo.Text = Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("emsueldobase").ToString)), decTot)
            txtdeuda.Text = Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("emdeudaactual").ToString)), decTot)
            txtultimopagoS.Text = Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("emafavor").ToString)), decTot)
            ' These two values, and the ones in txtislr and txtacumulamonth, are converted but not
            ' rounded.
            txtdiasfaltados.Text = CDbl(Reemplazardecimales(myData.Rows(0).Item("emotros").ToString))
            txtHorasDescon.Text = CDbl(Reemplazardecimales(myData.Rows(0).Item("emcostodiario").ToString))
            ' Val of the stored text becomes the CheckState: 0 is unchecked, 1 checked and 2
            ' indeterminate, and non-numeric text gives 0. Any other number is rejected by the
            ' checkbox and ends in the Catch.
            chkprv1.CheckState = Val(myData.Rows(0).Item("emdiastrabaj").ToString)
            chkprv2.CheckState = Val(myData.Rows(0).Item("emdiasextra").ToString)
            chkprv3.CheckState = Val(myData.Rows(0).Item("emdiasdeuda").ToString)
            chkdivide.CheckState = Val(myData.Rows(0).Item("emdiasfalse").ToString)
            chkprv4.CheckState = Val(myData.Rows(0).Item("emseguro").ToString)
            chkprv5.CheckState = Val(myData.Rows(0).Item("emseguro1").ToString)
            chkprv9.CheckState = Val(myData.Rows(0).Item("emince1").ToString)


            txtislr.Text = CDbl(Reemplazardecimales(myData.Rows(0).Item("emrec").ToString))
            txtacumulamonth.Text = CDbl(Reemplazardecimales(myData.Rows(0).Item("emrec1").ToString))


            txtnombre.Text = myData.Rows(0).Item("emnombre").ToString
            txtrif.Text = myData.Rows(0).Item("emrif").ToString
            txtdir.Text = myData.Rows(0).Item("emdir").ToString
            txttel.Text = myData.Rows(0).Item("emtelefono").ToString
            txtcorreo.Text = myData.Rows(0).Item("emcorreo").ToString
            txtobserva.Text = myData.Rows(0).Item("emobserva").ToString
            cmbsueldo.Text = myData.Rows(0).Item("emsueldotxt").ToString
            ' The connection is closed here because the history comes from a file, not from the
            ' database.
            CN_Close(CoN)
            lblestado.Text = "Empleado Encontrado"
            ' Passes the ID as stored in the row, which the history reader normalizes again before
            ' building the filename.
            AbrirHistoricodePagoEmpleados(txtrif.Text)
            ClearReciboE()
            iconosact(True)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Rebuilds all ten grid columns on each call, with the currency from Mone in the amount
    ''' headers. It returns True only if at least one profile row was added. A failed connection
    ''' exits with False, leaving the new headers and no rows.
    ''' </summary>
    Private Function Listar_Perfiles() As Boolean
        dbsueldoslist.Columns.Clear()
        dbsueldoslist.Rows.Clear()
        dbsueldoslist.Columns.Add(0, "#")
        dbsueldoslist.Columns.Add(1, "Detalle")
        dbsueldoslist.Columns.Add(2, "T. Mensual " & Mone.ToString)
        dbsueldoslist.Columns.Add(3, "Dias x Semana")
        dbsueldoslist.Columns.Add(4, "Horas x día")
        dbsueldoslist.Columns.Add(5, "Bono diario A " & Mone.ToString)
        dbsueldoslist.Columns.Add(6, "Bono diario B " & Mone.ToString)
        dbsueldoslist.Columns.Add(7, "Costo x día " & Mone.ToString)
        dbsueldoslist.Columns.Add(8, "Costo x hora " & Mone.ToString)
        dbsueldoslist.Columns.Add(9, "Horas x semana")

        dbsueldoslist.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbsueldoslist.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbsueldoslist.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbsueldoslist.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbsueldoslist.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbsueldoslist.Columns(0).Width = 30
        dbsueldoslist.Columns(1).Width = 180
        dbsueldoslist.Columns(3).Width = 100
        dbsueldoslist.Columns(4).Width = 100
        dbsueldoslist.Columns(5).Width = 100
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Exit Function
        End If
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select * from emprofile order by emprid asc;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            dbsueldoslist.Rows.Clear()
            Dim cuantos As Integer = 0
            If myData.Rows.Count > 0 Then
                For lafila As Integer = 0 To myData.Rows.Count - 1
                    ' The daily cost assumes a 30-day month. For example, 1500 gives 50 per day;
                    ' with 8 hours a day that is 50 / 8 = 6.25 per hour, and with 5 days a week it
                    ' is 40 hours a week.
                    Dim diario As Double = CDbl(Reemplazardecimales(myData.Rows(lafila).Item("emprtotals").ToString)) / 30
                    Dim horas As Double = Val(myData.Rows(lafila).Item("emprhorasxdia").ToString)
                    ' The hourly cost divides the daily cost after rounding, and a zero hours
                    ' value gives Infinity in Double arithmetic rather than an exception.
                    dbsueldoslist.Rows.Add(myData.Rows(lafila).Item("emprid").ToString,
                                           myData.Rows(lafila).Item("emprdet").ToString.ToUpper,
                                           My_Formati(Reemplazardecimales(myData.Rows(lafila).Item("emprtotals").ToString), decTot, 1),
                                                  Val(myData.Rows(lafila).Item("emprdiasxsemanas").ToString),
                                                  Val(myData.Rows(lafila).Item("emprhorasxdia").ToString),
                                                  My_Formati(Reemplazardecimales(myData.Rows(lafila).Item("emprbono1").ToString), decTot, 1),
                                                  My_Formati(Reemplazardecimales(myData.Rows(lafila).Item("emprbono2").ToString), decTot, 1),
                                                  My_Formati(diario, decTot, 1),
                                                  My_Formati(Math.Round(diario, decTot) / horas, decTot, 1),
                                                  horas * Val(myData.Rows(lafila).Item("emprdiasxsemanas").ToString))
                    cuantos = cuantos + 1

                Next

            End If
            ' Shows how many profiles were listed, which is also what decides the return value.
            lbltotalsueldosre.Text = cuantos
            CN_Close(CoN)
            If cuantos > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Fills dbhis from EMP_&lt;id&gt;l.emi under RGlobaL &amp; Empfolder. If the file is missing,
    ''' it returns False with the headers set and no rows.
    ''' </summary>
    Private Function AbrirHistoricodePagoEmpleados(ByVal bfind As String) As Boolean
        bfind = Replace(Trim(bfind), ".", "")
        bfind = Replace(bfind, "-", "")
        dbhis.Columns.Clear()
        dbhis.Columns.Add(0, "Fecha")
        dbhis.Columns.Add(1, "Periodo")
        dbhis.Columns.Add(2, "T. Cargos " & Mone.ToString)
        dbhis.Columns.Add(3, "T. Deducciones " & Mone.ToString)
        dbhis.Columns.Add(4, "T. Pagado " & Mone.ToString)
        dbhis.Columns.Add(5, "Recibo #")
        dbhis.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhis.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhis.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhis.Columns(0).Width = 100
        dbhis.Columns(1).Width = 200
        ' Rows are cleared after the columns are rebuilt, so the previous employee's history never
        ' stays in the grid.
        dbhis.Rows.Clear()
        Dim elarchivo As String = RGlobaL & Empfolder & "Cuentas\Employs\EMP_" & bfind & "l.emi"
        If My.Computer.FileSystem.FileExists(elarchivo) = False Then
            Exit Function
        End If
        Try
            ' File number 1 is also used by HistoricoDePagosEmpleadoss, and the Finally block
            ' frees it on every path.
            FileOpen(1, elarchivo, OpenMode.Input)
            Do While Not EOF(1)
                Dim datos(9) As String
                ' The added trailing tab means a line with five fields still has an empty sixth
                ' element. A line with fewer fields throws, keeping the rows already read and
                ' returning False. The Split result replaces the ten-slot array.
                datos = Split(LineInput(1) & vbTab, vbTab)
                dbhis.Rows.Add(datos(0), datos(1), datos(2), datos(3), datos(4), datos(5))
            Loop
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Appends one line per payment: date, period, charges, deductions, paid and receipt number.
    ''' This is the same order AbrirHistoricodePagoEmpleados reads back into its six columns. bfind
    ''' is not stripped of dots or dashes here, so only an already-normalized ID writes to the file
    ''' the reader opens.
    ''' </summary>
    Public Function HistoricoDePagosEmpleadoss(ByVal bfind As String, ByVal nrecibo As Integer, ByVal lafecha As String, ByVal elperiodo As String, ByVal tcargos As Double, ByVal tdeduc As Double, ByVal totpagado As Double) As Boolean
        ' The folder is created before bfind is checked, so even an empty ID leaves the directory
        ' in place.
        If My.Computer.FileSystem.DirectoryExists(RGlobaL & Empfolder & "Cuentas\Employs\") = False Then
            My.Computer.FileSystem.CreateDirectory(RGlobaL & Empfolder & "Cuentas\Employs\")
        End If
        Dim elarchivo As String = RGlobaL & Empfolder & "Cuentas\Employs\EMP_" & bfind & "l.emi"
        If bfind = "" Then
            Return False
        End If
        Try
            FileOpen(1, elarchivo, OpenMode.Append)
            ' The Double totals become text through implicit conversion, which follows the current
            ' culture's decimal separator.
            PrintLine(1, lafecha & vbTab & elperiodo & vbTab & tcargos & vbTab & tdeduc & vbTab & totpagado & vbTab & nrecibo)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    End Class
