' Loads a saved employee pay receipt from an XML file into the form's receipt controls, cancels a
' payment in progress, moves focus between the employee data fields on Enter, and loads a salary
' profile row from the database into the salary fields. The XML loader builds a path from global
' folder values, the cleaned tax id and the receipt number. It then walks the document node by
' node, pairing each element name with its text, and applies the pair to a control once that
' element closes. The salary lookup opens the shared connection CoN through ConectaLe, fills the
' shared myData table, and closes CoN on both the success and the error path.
Imports System.Data
Imports System.Xml
Partial Public Class empleados
    Inherits System.Windows.Forms.Form

    Private Function Abrir_ReciboPagoXml(nrorecibo As Integer, _
                                nrifempoy As String) As Boolean
        ' Hyphens are removed and the ends trimmed so the id matches the file name; for example,
        ' tax id "J-1234-5" with receipt 7 gives a file named "RecipJ123457.xml".
        nrifempoy = Trim(Replace(nrifempoy, "-", ""))
        Dim archlist As String
        archlist = RGlobaL & Empfolder & "Cuentas\Employs\Recip" & nrifempoy & nrorecibo & ".xml"
        ' A missing file returns False before PrepararlosDataRecibovisible runs, so no control is
        ' touched.
        If Not My.Computer.FileSystem.FileExists(archlist) Then
            Return False
        End If
        Dim reader As New XmlTextReader(archlist)
        ' With no resolver, the reader does not fetch external resources such as DTDs that the
        ' file references.
        reader.XmlResolver = Nothing
        Try
            ' Column 0 holds an element name and column 1 its text, with one row for each closed
            ' element; rows 0 to 44 give 45 slots, so a file with more value elements indexes past
            ' the array and ends in the Catch.
            Dim vecClass2(44, 1) As String
            ' flagT means a value element is open and its text should be kept; flagT2 means that
            ' element has closed and its pair is ready to apply.
            Dim flagT As Boolean = False, _
            flagT2 As Boolean = False, _
            nel As Integer = 0
            ' Runs once, before the read loop and ahead of every control assignment below.
            PrepararlosDataRecibovisible()
            Do While reader.Read()
                Dim flag1 As Boolean = False, _
               valor As String = "", _
               elemento As String = ""
                Select Case reader.NodeType
                    Case XmlNodeType.Element
                        elemento = reader.Name
                        ' The root ReciboEmpleado takes no slot. A self-closing element produces
                        ' no EndElement, so its name stays in the same slot and the next element's
                        ' name overwrites it.
                        If Not elemento = "" And Not elemento = "ReciboEmpleado" Then
                            vecClass2(nel, 0) = elemento
                            flagT = True
                        End If
                    Case XmlNodeType.Text
                        valor = reader.Value
                        ' Text is stored only between a value element's start tag and its end tag;
                        ' whitespace and text outside such an element are dropped.
                        If flagT Then
                            vecClass2(nel, 1) = valor
                        End If
                    Case XmlNodeType.EndElement
                        ' The root's end tag arrives with flagT already False, so it applies
                        ' nothing.
                        If flagT Then
                            flagT2 = True
                            flagT = False
                        End If
                End Select
                ' Element names that match no Case still use up a slot when nel advances.
                If flagT2 Then
                    Select Case vecClass2(nel, 0)
                        Case "Periodo"
                            lblperiodo.Text = vecClass2(nel, 1)
                        Case "FDesde"
                            ' CDate parses with the machine's current culture, so date text that
                            ' does not parse under that culture throws and ends the load.
                            deldate.Value = CDate(vecClass2(nel, 1))
                        Case "Fhasta"
                            aldate.Value = CDate(vecClass2(nel, 1))

                        Case "SueldoBase"
                            ' Amounts are parsed with CDbl and reformatted with My_Formati using
                            ' decTot; non-numeric text throws, and any controls already filled
                            ' keep their new values.
                            lblsueldobas.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)
                        Case "nHorasExtras"
                            ' Val reads only leading digits, so "3h" gives 3 where CDec on the
                            ' other counts would throw.
                            nhorasextrasf.Value = Val(vecClass2(nel, 1))
                        Case "tHorasExtras"
                            lbltothorasestrasf.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)

                        Case "nHorasExtrasAd"
                            ' The text is assigned directly and relies on implicit conversion to
                            ' the control's numeric Value.
                            nhorasextrasad.Value = vecClass2(nel, 1)
                        Case "tHorasExtrasAd"
                            lbltothorasadic.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)
                        Case "nDiasAd"
                            ndiasadic.Value = CDec(vecClass2(nel, 1))
                        Case "tDiasAd"
                            lbltotdiasadic.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)

                        Case "nDiasFer"
                            ndiasferi.Value = CDec(vecClass2(nel, 1))
                        Case "tDiasFer"
                            lbltotdiasfer.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)

                        Case "nDiasBonoA"
                            ndiasbonoA.Value = CDec(vecClass2(nel, 1))
                        Case "tDiasBonoA"
                            lbltotdiasbonoa.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)

                        Case "nDiasBonoB"
                            ndiasbonoB.Value = CDec(vecClass2(nel, 1))
                        Case "tDiasBonoB"
                            lbltotdiasbonoB.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)
                        Case "nHorasBonoA"
                            nhorasbonoA.Value = CDec(vecClass2(nel, 1))
                        Case "tHorasBonoA"
                            lbltothorasbonoa.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)

                        Case "tComisiones"
                            txtcomisionesAll.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)
                        Case "tBonificaA"
                            txtbonificacionA.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)
                        Case "tBonificaB"
                            txtbonificacionB.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)
                        Case "tDescDeuda"
                            txtdescuentadeuda.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)

                        Case "nDiasFalta"
                            ndiasfaltados.Value = CDec(vecClass2(nel, 1))
                        Case "tDiasFalta"
                            lbltotdiasfalta.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)

                        Case "nHorasFalta"
                            nhorasfaltadas.Value = CDec(vecClass2(nel, 1))
                        Case "tHorasFalta"
                            lbltothorasfalta.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)

                        Case "nDescValor1"
                            ' Item 1's count is shown as raw text, while items 2 to 9 are
                            ' formatted as numbers.
                            lblnv1.Text = vecClass2(nel, 1)
                        Case "tDescValor1"
                            lbltotvalor1.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)

                        Case "nDescValor2"
                            lblnv2.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)
                        Case "tDescValor2"
                            lbltotvalor2.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)

                        Case "nDescValor3"
                            lblnv3.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)
                        Case "tDescValor3"
                            lbltotvalor3.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)

                        Case "nDescValor4"
                            lblnv4.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)
                        Case "tDescValor4"
                            lbltotvalor4.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)

                        Case "nDescValor5"
                            lblnv5.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)
                        Case "tDescValor5"
                            lbltotvalor5.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)

                        Case "nDescValor6"
                            lblnv6.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)
                        Case "tDescValor6"
                            lbltotvalor6.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)

                        Case "nDescValor7"
                            lblnv7.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)
                        Case "tDescValor7"
                            lbltotvalor7.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)

                        Case "nDescValor8"
                            lblnv8.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)
                        Case "tDescValor8"
                            lbltotvalor8.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)

                        Case "nDescValor9"
                            lblnv9.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)
                        Case "tDescValor9"
                            lbltotvalor9.Text = My_Formati(CDbl(vecClass2(nel, 1)), decTot, 1)

                    End Select
                    ' Advances to the next slot and clears both flags, so the next start tag
                    ' begins a fresh pair.
                    nel = nel + 1
                    flagT2 = False : flagT = False
                End If
            Loop
            reader.Close()
            ' True only means the file was read to the end; elements missing from the file leave
            ' their controls unchanged.
            Return True
        Catch earch As Exception
            ' Any read, parse or index error closes the file, shows the exception message and
            ' returns False.
            reader.Close()
            MsgBox(earch.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Turns off the pay button, turns the pay-preparation control back on, and disables itself, so
    ''' the cancel button cannot be pressed twice.
    ''' </summary>
    Private Sub btnnocancel_Click(sender As Object, e As EventArgs) Handles btnnocancel.Click
        BloquearPanelesdeRecibo(False)
        Btnpagar1.Enabled = False
        tlPrepararpagos.Enabled = True
        btnnocancel.Enabled = False

        TabC3.SelectTab(0)
        lblestado.Text = "Proceso cancelado"
        ' The receipt is cleared after the first tab is selected and the status text is set; the
        ' date pickers are then locked until a new receipt is prepared.
        ClearReciboE()
        deldate.Enabled = False
        aldate.Enabled = False
    End Sub

    ''' <summary>
    ''' Every key except Enter is replaced with Chr(0), so typing cannot change the combo text, and
    ''' Enter moves on to txtfecini.
    ''' </summary>
    Private Sub cmbperiodo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbperiodo.KeyPress
        Select Case e.KeyChar
            Case Chr(Keys.Enter)
            Case Else
                e.KeyChar = (Chr(0))
        End Select
        If e.KeyChar = Chr(Keys.Enter) Then
            txtfecini.Focus()
        End If
    End Sub

    ''' <summary>
    ''' ajustarPeriodo runs before ajustarSueldoI, and the salary is recalculated from the current
    ''' cmbsueldo text.
    ''' </summary>
    Private Sub cmbperiodo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbperiodo.SelectedIndexChanged
        ajustarPeriodo()
        ajustarSueldoI(cmbsueldo.Text)
    End Sub

    ''' <summary>
    ''' Enter moves focus along txtrif, txtdir, txttel, txtcorreo, txtobserva and then cmbsueldo;
    ''' the key itself is not suppressed.
    ''' </summary>
    Private Sub txtrif_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtrif.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            txtdir.Focus()
        End If
    End Sub

    Private Sub txtdir_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdir.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            txttel.Focus()
        End If
    End Sub

    Private Sub txttel_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txttel.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            txtcorreo.Focus()
        End If
    End Sub

    Private Sub txtcorreo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcorreo.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            txtobserva.Focus()
        End If
    End Sub

    Private Sub txtobserva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtobserva.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            cmbsueldo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' From the start date, Enter moves on to the first checkbox, chkprv1.
    ''' </summary>
    Private Sub txtfecini_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtfecini.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            chkprv1.Focus()
        End If
    End Sub

    Private Function GetSueldosID(instrsueldo As Integer) As Boolean
        ' For an Integer, Nothing equals 0, so id 0 returns False without connecting.
        If instrsueldo = Nothing Then
            Return False
        End If
        ' If the connection cannot be opened, the method returns False and no fields are cleared.
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Return False
        End If
        Try
            myData = New DataTable
            myCommand.Connection = CoN
            myCommand.CommandText = "select * from emprofile where emprid=" & instrsueldo & ";"
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            ' Fields are cleared before the row count is checked, so an unknown id leaves the
            ' salary fields empty and still returns True.
            sueldoclear()
            If myData.Rows.Count > 0 Then
                lblidsueldos.Text = Val(myData.Rows(0)("emprid").ToString)
                txtdetallesueldo.Text = myData.Rows(0)("emprdet").ToString
                ' Stored amounts go through Reemplazardecimales before CDbl, while the day and
                ' hour counts below use Val.
                txtsueldobase.Text = My_Formati(CDbl(Reemplazardecimales(myData.Rows(0)("emprtotals").ToString)), decTot, 1)
                ndiasxsemana.Value = Val(myData.Rows(0)("emprdiasxsemanas").ToString)
                nhorasxdia.Value = Val(myData.Rows(0)("emprhorasxdia").ToString)
                txbono1.Text = My_Formati(CDbl(Reemplazardecimales(myData.Rows(0)("emprbono1").ToString)), decTot, 1)
                txbono2i.Text = My_Formati(CDbl(Reemplazardecimales(myData.Rows(0)("emprbono2").ToString)), decTot, 1)
                ' calsuma runs only after every field has been filled, so it works from the loaded
                ' values.
                calsuma()
            End If
            CN_Close(CoN)
            Return True

        Catch ex As Exception
            ' On error the connection is closed and False is returned with no message, unlike the
            ' receipt loader.
            CN_Close(CoN)
            Return False
        End Try
    End Function

End Class
