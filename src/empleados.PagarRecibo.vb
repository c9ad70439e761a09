' Pays one employee for a date range. The button handler checks the form state and the dates, asks
' the user to confirm and takes a receipt number if the form has none. It then updates the
' employee row through Module1.CrearVarios. Only if that update returns True does it write the
' receipt XML through Save_ReciboPagoXml, add a history entry and a tab-separated payroll report
' line, print, and reset the form. If the update fails, it gives back any number it took.
' lblestado acts as a gate: payment runs only in "Preparando Recibo", and a successful payment
' sets it to "Empleado Encontrado".
Imports System.IO
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Text
Imports MySql.Data.MySqlClient

Partial Public Class empleados
    Inherits System.Windows.Forms.Form


    Private Sub Btnpagar1_Click(sender As Object, e As EventArgs) Handles Btnpagar1.Click

        ' The three guards stop the payment when no RIF is loaded, when tlsalvar is enabled, or
        ' when the form is not in the receipt-preparation state. Any one of them exits silently,
        ' with no message.
        If txtrif.Text = "" Then
            Exit Sub
        End If

        If tlsalvar.Enabled = True Then
            Exit Sub
        End If

        If lblestado.Text <> "Preparando Recibo" Then
            Exit Sub
        End If

        ' SumarReciboE runs before any date check, so it is called even when a later check refuses
        ' the payment.
        SumarReciboE()

        ' The dates are converted from the pickers' Text, so parsing follows the current culture's
        ' date format. Text that cannot be read as a date throws here.
        Dim delfechar As DateTime = deldate.Text
        Dim alfechar As DateTime = aldate.Text

        If delfechar = alfechar Then
            MsgBox("No Puede realizar un Pago donde la fecha (Desde) sea igual a (Hasta)", MsgBoxStyle.Exclamation, "Fechas Iguales")
            deldate.Focus()
            Exit Sub
        End If

        If delfechar > alfechar Then
            MsgBox("No Puede realizar un Pago donde la fecha (Desde) sea Mayor a (Hasta)", MsgBoxStyle.Exclamation, "Fechas incorrectas")
            deldate.Focus()
            Exit Sub
        End If

        ' Each period has an exclusive upper bound: Desde plus 32, 17 or 8 days. Example:
        ' Quincenal from 1 March gives a bound of 18 March, so Hasta 17 March (16 days later)
        ' passes and 18 March is refused. Any other period text skips the length check.
        If cmbperiodo.Text = "Mensual" Then
            Dim rangofecha As DateTime = DateAdd(DateInterval.Day, 32, delfechar)
            If alfechar >= rangofecha Then
                MsgBox("No Puede realizar un Pago donde la fecha (Hasta) sea Mayor a 31 sobre la fecha (desde)", MsgBoxStyle.Exclamation, "Fechas incorrectas")
                deldate.Focus()
                Exit Sub
            End If
        ElseIf cmbperiodo.Text = "Quincenal" Then
            Dim rangofecha As DateTime = DateAdd(DateInterval.Day, 17, delfechar)
            If alfechar >= rangofecha Then
                MsgBox("No Puede realizar un Pago donde la fecha (Hasta) sea Mayor a 16 sobre la fecha (desde)", MsgBoxStyle.Exclamation, "Fechas incorrectas")
                deldate.Focus()
                Exit Sub
            End If

        ElseIf cmbperiodo.Text = "Semanal" Then
            Dim rangofecha As DateTime = DateAdd(DateInterval.Day, 8, delfechar)
            If alfechar >= rangofecha Then
                MsgBox("No Puede realizar un Pago donde la fecha (Hasta) sea Mayor a 7 sobre la fecha (desde)", MsgBoxStyle.Exclamation, "Fechas incorrectas")
                deldate.Focus()
                Exit Sub
            End If

        End If

        ' The MsgBoxResult is stored in a Short and compared with vbNo. The prompt shows the name
        ' cut to 30 characters and the amount prefixed with Mone.
        Dim agobackTO As Short = MsgBox("¿Desea Procesar el pago " & cmbperiodo.Text & " a " & Strings.Left(txtnombre.Text, 30) & ", Por " & Mone.ToString & lblapagar.Text & vbCrLf & _
                "Periodo Desde (" & deldate.Text & ") hasta (" & aldate.Text & ")?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Procesar Pago")

        If agobackTO = vbNo Then
            Exit Sub
        End If

        ' These fields must be filled before the UPDATE, because it reads them. txtperiodoAntes
        ' becomes emperi1, TXTPERIODITO becomes emince and txtFechaPeriA becomes emfechaotra.
        txtperiodoAntes.Text = "Del " & deldate.Text & " Al " & aldate.Text
        TXTPERIODITO.Text = Val(lblperiodo.Text)
        'Nueva fecha acumulada o actual
        txtFechaPeriA.Text = aldate.Text

        ' consecutivo records whether this call took a new number from the counter, so the failure
        ' branch knows whether to give it back.
        Dim consecutivo As Boolean = False

        ' A non-numeric Tag is reset to 0 so that CDbl in the UPDATE text does not throw when it
        ' builds emrec1.
        If Not IsNumeric(txtacumulamonth.Tag) Then
            txtacumulamonth.Tag = 0
        End If

        Dim nrorecibo As Integer = 0

        If IsNumeric(lblnroRecibo.Text) Then
            nrorecibo = Val(lblnroRecibo.Text)
        End If

        ' A receipt number already shown in lblnroRecibo is reused without touching the counter.
        ' Example: label "15" gives receipt 15, while an empty or non-numeric label leaves 0 and
        ' draws a new number from AumentarNumbers("g").
        If Val(nrorecibo) <= 0 Then
            nrorecibo = AumentarNumbers("g")
            consecutivo = True

            lblnroRecibo.Text = nrorecibo
        End If

        'Guarder Acumulado separacion por , y .
        If Module1.CrearVarios("UPDATE employes SET emfechacobro ='" & MySqlHelper.EscapeString(main.lblfecaja.Text) & "',emafavor=" & Replace(CDbl(lblapagar.Text), ",", ".") & _
                               ",emince =" & Val(TXTPERIODITO.Text) & ",emperi1='" & _
                               MySqlHelper.EscapeString(txtperiodoAntes.Text) & "',emfechaotra ='" & MySqlHelper.EscapeString(txtFechaPeriA.Text) & _
                               "',emotros=emotros + " & Val(ndiasfaltados.Value) & ",emcostodiario = emcostodiario + " & _
                               Val(nhorasfaltadas.Value) & ",emdeudaactual = emdeudaactual - " & Replace(CDbl(txtdescuentadeuda.Text), ",", ".") & _
                               ",emrec1 =" & Replace(CDbl(txtacumulamonth.Tag), ",", ".") & _
                               " where emrif ='" & MySqlHelper.EscapeString(txtrif.Text) & "';") = True Then

            ' Reached only when CrearVarios returns True. The UPDATE it ran stored amounts with
            ' any comma decimal separator turned into a dot. It also added the missed days and
            ' hours to emotros and emcostodiario, and subtracted the debt discount from
            ' emdeudaactual. The XML receipt uses the same receipt number that went into the
            ' label.
            Save_ReciboPagoXml(nrorecibo, txtrif.Text, main.lblfecaja.Text, Val(lblperiodo.Text), deldate.Value, aldate.Value, lblsueldobas.Text, _
                          nhorasextrasf.Value, lbltothorasestrasf.Text, nhorasextrasad.Value, lbltothorasadic.Text, ndiasadic.Value, _
                          lbltotdiasadic.Text, ndiasferi.Value, lbltotdiasfer.Text, _
                          ndiasbonoA.Value, lbltotdiasbonoa.Text, ndiasbonoB.Value, lbltotdiasbonoB.Text, nhorasbonoA.Value, lbltothorasbonoa.Text, txtcomisionesAll.Text, txtbonificacionA.Text, txtbonificacionB.Text, txtdescuentadeuda.Text, _
                          ndiasfaltados.Value, lbltotdiasfalta.Text, nhorasfaltadas.Value, lbltothorasfalta.Text, lblnv1.Text, _
                          lbltotvalor1.Text, lblnv2.Text, lbltotvalor2.Text, lblnv3.Text, lbltotvalor3.Text, lblnv4.Text, lbltotvalor4.Text, _
                          lblnv5.Text, lbltotvalor5.Text, lblnv6.Text, lbltotvalor6.Text, lblnv7.Text, lbltotvalor7.Text, lblnv8.Text, lbltotvalor8.Text, lblnv9.Text, lbltotvalor9.Text)

            ' The history entry reuses the receipt number, the period text built above and the
            ' totals of charges, deductions and net pay.
            HistoricoDePagosEmpleadoss(txtrif.Text, nrorecibo, main.lblfecaja.Text, txtperiodoAntes.Text, lbltotalcargosr.Text, lbltotaldeducr.Text, lblapagar.Text)

            'Montar la Linea del Reporte
            Dim strlin As String = main.lblfecaja.Text & vbTab & deldate.Text & "-" & aldate.Text & vbTab & txtnombre.Text & vbTab & txtrif.Text & vbTab & _
                                    txtsueldo.Text & vbTab & cmbperiodo.Text & vbTab & txtquincena.Text & vbTab & _
                                    nhorasextrasf.Value + nhorasextrasad.Value & vbTab & CDbl(lbltothorasestrasf.Text) + CDbl(lbltothorasadic.Text) & _
                                    vbTab & ndiasferi.Value & vbTab & lbltotdiasfer.Text & vbTab & "D (" & ndiasbonoA.Value & ") H(" & nhorasbonoA.Value & _
                                    ")" & vbTab & CDbl(lbltotdiasbonoa.Text) + CDbl(lbltothorasbonoa.Text) & vbTab & txtcomisionesAll.Text & vbTab & lbltotalcargosr.Text & _
                                    vbTab & txtdescuentadeuda.Text & vbTab & "D (" & ndiasfaltados.Value & ") H(" & nhorasfaltadas.Value & ")" & _
                                    vbTab & CDbl(lbltotdiasfalta.Text) + CDbl(lbltothorasfalta.Text) & vbTab & lbltotvalor1.Text & vbTab & lbltotvalor2.Text & _
                                    vbTab & lbltotvalor3.Text & vbTab & lbltotvalor4.Text & vbTab & lbltotvalor5.Text & vbTab & lbltotaldeducr.Text & _
                                    vbTab & lblapagar.Text & vbTab & lbltotvalor6.Text & vbTab & lbltotvalor7.Text & _
                                    vbTab & lbltotvalor8.Text & vbTab & txtbonificacionA.Text & vbTab & txtbonificacionB.Text & vbTab & lbltotvalor9.Text

            ' strlin is one tab-separated row. It adds the overtime and additional-hour amounts
            ' into one column, and shows the bonus and missed days and hours as "D (x) H(y)" next
            ' to their summed amounts. The report is keyed by the Desde text joined directly to
            ' the Hasta text, so payments for the same period share one key. The report is opened,
            ' and date1/date2 set, only when the append returns True.
            If Reportar_Nomina(deldate.Text & aldate.Text, strlin) = True Then
                Abrir_Nomina(deldate.Text & aldate.Text)
                date1.Text = deldate.Text
                date2.Text = aldate.Text
            End If

            MsgBox("Recibo de Pago Creado Satisfactoriamente", MsgBoxStyle.Information, "Empleados")
            ' PreprarDatosRecibo runs before Print_Recibo(True), and FindEmploy reloads the
            ' employee by the current RIF before ClearReciboE runs.
            PreprarDatosRecibo()

            Print_Recibo(True)
            FindEmploy(txtrif.Text)

            ClearReciboE()


        Else

            ' Only a number this call drew is given back; a reused receipt number leaves the
            ' counter alone. Exiting here keeps the state "Preparando Recibo" and the pay button
            ' enabled, so the user can correct values and try again.
            If consecutivo = True Then
                DisminuirNumbers("g")

            End If
            MsgBox("¡Imposible Guardar Datos!", MsgBoxStyle.Exclamation, "¡Existe algún valor incorrecto!")
            Exit Sub
        End If

        ' After a successful payment, the panels are locked, both buttons are disabled and the
        ' state text changes. A second click then fails the lblestado guard and cannot pay the
        ' same receipt twice.
        BloquearPanelesdeRecibo(False)

        Btnpagar1.Enabled = False
        btnnocancel.Enabled = False

        lblestado.Text = "Empleado Encontrado"

        ' The employee list is reloaded with an empty filter so that it reflects the updated row.
        Listar_Empleados("")

    End Sub


    ''' <summary>
    ''' Writes one receipt as an indented XML document named after the RIF and receipt number. The
    ''' parameters are typed as Integer, Double or String, so the form's control values are
    ''' converted at the call. Returns True after the file is closed. Any exception is shown in a
    ''' message box and gives False.
    ''' </summary>
    Private Function Save_ReciboPagoXml(ByVal nrorecibo As Integer, ByVal nrifempoy As String, ByVal lafecha As String, _
                                        ByVal losperiodos As Integer, ByVal lfechadesde As String, ByVal lfechahasta As String, _
                                        ByVal csueldobas As Double, _
                                        ByVal cnhorasext As Integer, ByVal cthorasext As Double, _
                                        ByVal cnhorasad As Integer, ByVal cthorasad As Double, _
                                        ByVal cndiasad As Integer, ByVal ctdiasad As Double, _
                                        ByVal cndiasfer As Integer, ByVal ctdiasfer As Double, _
                                        ByVal cndiasbonoA As Integer, ByVal ctdiasbonoA As Double, _
                                        ByVal cndiasbonoB As Integer, ByVal ctdiasbonoB As Double, _
                                        ByVal cnhorasbonoA As Integer, ByVal cthorasbonoA As Double, _
                                        ByVal ctotcomision As Double, ByVal ctotbonificacionA As Double, _
                                        ByVal ctotbonificacionb As Double, ByVal dtotdescdeuda As Double, _
                                        ByVal dndiasfalta As Integer, ByVal dtotdiasfalta As Double, _
                                        ByVal dnhorasfalta As Integer, ByVal dtothorasfalta As Double, _
                                        ByVal dnvalor1 As Double, ByVal dtotonvalor1 As Double, _
                                        ByVal dnvalor2 As Double, ByVal dtotonvalor2 As Double, _
                                        ByVal dnvalor3 As Double, ByVal dtotonvalor3 As Double, _
                                        ByVal dnvalor4 As Double, ByVal dtotonvalor4 As Double, _
                                        ByVal dnvalor5 As Double, ByVal dtotonvalor5 As Double, _
                                        ByVal dnvalor6 As Double, ByVal dtotonvalor6 As Double, _
                                        ByVal dnvalor7 As Double, ByVal dtotonvalor7 As Double, _
                                        ByVal dnvalor8 As Double, ByVal dtotonvalor8 As Double, _
                                        ByVal dnvalor9 As Double, ByVal dtotonvalor9 As Double) As Boolean

        ' Hyphens and surrounding spaces are removed from the RIF before it is used in the file
        ' name and attribute. For example, " J-1234-5 " becomes "J12345".
        nrifempoy = Trim(Replace(nrifempoy, "-", ""))

        ' The target folder is created first, because the XML writer does not create missing
        ' directories.
        If Not My.Computer.FileSystem.DirectoryExists(RGlobaL & Empfolder & "Cuentas\Employs\") Then
            My.Computer.FileSystem.CreateDirectory(RGlobaL & Empfolder & "Cuentas\Employs\")
        End If

        ' The name is "Recip" followed directly by the cleaned RIF and the receipt number. Writing
        ' a name that already exists replaces that file.
        Dim root As String = RGlobaL & Empfolder & "Cuentas\Employs\Recip" & nrifempoy & nrorecibo & ".xml"

        ' The writer is created inside the Try, so a failure opening the file shows the error
        ' and returns False.
        Dim escritor As System.Xml.XmlTextWriter = Nothing
        'Empieza el documento XML
        Try
            ' Encoding.Default is the system's default code page, and the declaration written by
            ' WriteStartDocument names that encoding.
            escritor = New System.Xml.XmlTextWriter(root, System.Text.Encoding.Default)

            escritor.WriteStartDocument()
            ' Formatting is set before any element is written, so the whole body is indented.
            escritor.Formatting = System.Xml.Formatting.Indented
            ' Two XML comments come before the root. They hold a fixed banner with today's date,
            ' and the company name, RIF, address and phone from global values.
            escritor.WriteComment("Sistemas DordaBex - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example " & Today.Date)
            escritor.WriteComment("Licencia Registrada a:(" & NombreEmpresa.ToString & "-" & RifEmpresa.ToString & ", " & DirEmpresa.ToString & " " & TelEmpresa.ToString & ")")
            'Empieza a crear la coleccion 
            escritor.WriteStartElement("ReciboEmpleado")

            ' The root element carries the RIF, payment date and period as attributes. The period
            ' is also repeated as a child element below.
            escritor.WriteAttributeString("IdEmploy", Replace(nrifempoy, "-", ""))
            escritor.WriteAttributeString("Fecha", lafecha)
            escritor.WriteAttributeString("Periodo", losperiodos)

            escritor.WriteElementString("Periodo", losperiodos)
            escritor.WriteElementString("FDesde", lfechadesde)
            escritor.WriteElementString("Fhasta", lfechahasta)
            ' WriteElementString takes strings, so each number is converted with the current
            ' culture. Under a comma-decimal culture, 1500.5 is written as "1500,5".
            escritor.WriteElementString("SueldoBase", csueldobas)

            ' Each earning is written as a pair: the n element holds the quantity from a picker
            ' and the t element holds its computed amount from a label.
            escritor.WriteElementString("nHorasExtras", cnhorasext)
            escritor.WriteElementString("tHorasExtras", cthorasext)
            escritor.WriteElementString("nHorasExtrasAd", cnhorasad)
            escritor.WriteElementString("tHorasExtrasAd", cthorasad)

            escritor.WriteElementString("nDiasAd", cndiasad)
            escritor.WriteElementString("tDiasAd", ctdiasad)
            escritor.WriteElementString("nDiasFer", cndiasfer)
            escritor.WriteElementString("tDiasFer", ctdiasfer)

            escritor.WriteElementString("nDiasBonoA", cndiasbonoA)
            escritor.WriteElementString("tDiasBonoA", ctdiasbonoA)
            escritor.WriteElementString("nDiasBonoB", cndiasbonoB)
            escritor.WriteElementString("tDiasBonoB", ctdiasbonoB)
            escritor.WriteElementString("nHorasBonoA", cnhorasbonoA)
            escritor.WriteElementString("tHorasBonoA", cthorasbonoA)

            escritor.WriteElementString("tComisiones", ctotcomision)
            escritor.WriteElementString("tBonificaA", ctotbonificacionA)
            escritor.WriteElementString("tBonificaB", ctotbonificacionb)

            ' Only the total debt discount is written; it has no quantity element.
            escritor.WriteElementString("tDescDeuda", dtotdescdeuda)

            escritor.WriteElementString("nDiasFalta", dndiasfalta)
            escritor.WriteElementString("tDiasFalta", dtotdiasfalta)
            escritor.WriteElementString("nHorasFalta", dnhorasfalta)
            escritor.WriteElementString("tHorasFalta", dtothorasfalta)

            ' The nine deduction pairs follow the same pattern. Their quantities are read from the
            ' lblnv labels as Double rather than Integer.
            escritor.WriteElementString("nDescValor1", dnvalor1)
            escritor.WriteElementString("tDescValor1", dtotonvalor1)
            escritor.WriteElementString("nDescValor2", dnvalor2)
            escritor.WriteElementString("tDescValor2", dtotonvalor2)
            escritor.WriteElementString("nDescValor3", dnvalor3)
            escritor.WriteElementString("tDescValor3", dtotonvalor3)
            escritor.WriteElementString("nDescValor4", dnvalor4)
            escritor.WriteElementString("tDescValor4", dtotonvalor4)
            escritor.WriteElementString("nDescValor5", dnvalor5)
            escritor.WriteElementString("tDescValor5", dtotonvalor5)
            escritor.WriteElementString("nDescValor6", dnvalor6)
            escritor.WriteElementString("tDescValor6", dtotonvalor6)
            escritor.WriteElementString("nDescValor7", dnvalor7)
            escritor.WriteElementString("tDescValor7", dtotonvalor7)
            escritor.WriteElementString("nDescValor8", dnvalor8)
            escritor.WriteElementString("tDescValor8", dtotonvalor8)
            escritor.WriteElementString("nDescValor9", dnvalor9)
            escritor.WriteElementString("tDescValor9", dtotonvalor9)

            ' WriteEndElement closes the root, and WriteEndDocument closes anything still open.
            ' Flush and Close then push the buffered text to disk before True is returned.
            escritor.WriteEndElement()
            escritor.WriteEndDocument()
            escritor.Flush()
            escritor.Close()

            Return True
        Catch ex As Exception
            ' Closing the writer on error releases the file handle, so a later attempt can open
            ' the same file name again.
            If escritor IsNot Nothing Then escritor.Close()
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

End Class
