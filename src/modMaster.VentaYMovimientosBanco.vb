Imports JalvaFen.Conexion
Imports JalvaFen.TikectsREST


Imports System.Text
Imports System.Security.Cryptography
Imports System.ServiceModel

Imports System.Reflection

Imports iTextSharp.text
Imports iTextSharp.text.pdf


Partial Module modMaster


#Region "ARCHIVO"




#End Region

#Region "MODULARES"

   

    ''' <summary>
    ''' Records a sale and its payment side effects. A sale's header values become one INSERT into
    ''' VENTAS that CrearVarios runs. A payment number maps to a display label, and the sale-line
    ''' grid is built once with widths read from a local file. Bank movements change a bank's btotal
    ''' and append a tab-separated line to a per-bank, per-month file. Pipe-separated bank or cheque
    ''' lists are split so that each entry becomes one such movement, and the list counts as done
    ''' when successes outnumber failures.
    ''' </summary>
    Public Function Inst_int_Vent(ByVal fpedid As String, ByVal fdoc As String, ByVal fcontrol As String, ByVal fnafect As String _
                              , ByVal fechavende As String, ByVal ftipo As String, ByVal fhora As String, ByVal clId As Integer, ByVal clname As String _
                              , ByVal clrif As String, ByVal cldir As String, ByVal cltel As String, ByVal mensajeenfac As String _
                              , ByVal fcostot As Double, ByVal ftotal As Double, ByVal fpdesc As Double, ByVal fprec As Double, ByVal fbase1 As Double _
                              , ByVal fbase2 As Double, ByVal fbase3 As Double, ByVal fbase4 As Double, ByVal fexento As Double, ByVal fiva1 As Double _
                              , ByVal fiva2 As Double, ByVal fiva3 As Double, ByVal fiva4 As Double, ByVal fvaliva1 As Double, ByVal fvaliva2 As Double _
                              , ByVal fvaliva3 As Double, ByVal fvaliva4 As Double, ByVal fotrimp As Double, ByVal fdescuento As Double, ByVal frecargo As Double _
                              , ByVal fefe As Double, ByVal ftr1 As Double, ByVal fvisa As Double, ByVal fmaster As Double, ByVal famerica As Double _
                              , ByVal fche As Double, ByVal fotr As Double, ByVal fncd As Double, ByVal fpco As Double, ByVal fretpago1 As Double _
                              , ByVal fretis As Double, ByVal fcupon As Double, ByVal fespecial As Double, ByVal facumul As Double, ByVal fcondicion As String _
                              , ByVal fvencimiento As String, ByVal ftransporte As String, ByVal fidvende As Integer, ByVal fvende As String, ByVal fcajas As String _
                              , ByVal fcodetipo As String, ByVal fserialmaquina As String, ByVal fcobros As Double, ByVal feliva4 As Double, ByVal feliva5 As Double _
                              , ByVal feliva6 As Double, ByVal fdetallepago As String, ByVal fdetallef As Integer, ByVal Fimport As Integer, ByVal fuuid As String, ByVal fcheckpos As Integer) As Boolean

        ' The column list and the VALUES list are matched only by position, so a new column needs
        ' its value at the same spot. Text values have single quotes stripped and many are cut
        ' with Left to fixed lengths (name 140, RIF 22, address 200). Doubles are turned to text
        ' and any comma becomes a dot, so 12,5 is written as 12.5. By position, fvisa lands in
        ' ftr2, fserialmaquina in ffctcontrol and lAZz in fempty. fretiva is a literal 0, and
        ' fretisrl, fnumret and fdatea are empty strings.
        If CrearVarios("INSERT INTO VENTAS(Fpedid, fnumero, fnfact2, fnafec, fdate, ftipo, fhora, fclienteid, fclienten, fclienterif, fclientedir, fclientetele" _
                       & ", fmensaje, fcostot, ftotal, fpdesc, fprec, fbase1, fbase2, fbase3, fbase4, fexento, fiva1, fiva2, fiva3, fiva4" _
                       & ",fvaliv1,fvaliv2,fvaliv3,fvaliv4, fotrimp, fdescuento, frecargo, fefe, ftr1, ftr2, fmaster, fameri, fche, fotr, fncd, fpco" _
                       & ", fretpago1, fretis, fcupon, fespec, facumul, fcondicion, fvencimiento, ftransporte, fidvende, fvende, fcajas, fuser, fequipo" _
                       & ", fcodetipo, ffctcontrol, fempty, fcobros, fretiva, feliva4, feliva5, feliva6, fretisrl, fnumret, fmoneda, fdatea, fdetallepago" _
                       & ", fdetallef, fexport, fuuid, fcheckpos) " _
                       & "VALUES('" & Replace(fpedid, "'", "") & "','" & Replace(fdoc, "'", "") & "','" & Replace(fcontrol, "'", "") & "','" & Replace(fnafect, "'", "") & "','" & Replace(fechavende, "'", "") & "','" & Replace(ftipo, "'", "") & "','" & Left(Replace(fhora, "'", ""), 10) & "'," _
                       & Val(clId) & ",'" & Left(Replace(clname, "'", ""), 140) & "','" & Left(Replace(clrif, "'", ""), 22) & "','" & Left(Replace(cldir, "'", ""), 200) & "','" & Left(Replace(cltel, "'", ""), 70) & "','" _
                       & Left(Replace(mensajeenfac, "'", ""), 100) & "'," & Replace(fcostot, ",", ".") & "," & Replace(ftotal, ",", ".") & "," & Replace(fpdesc, ",", ".") & "," & Replace(fprec, ",", ".") & "," & Replace(fbase1, ",", ".") & "," & Replace(fbase2, ",", ".") & "," & Replace(fbase3, ",", ".") & "," & Replace(fbase4, ",", ".") & "," _
                       & Replace(fexento, ",", ".") & "," & Replace(fiva1, ",", ".") & "," & Replace(fiva2, ",", ".") & "," & Replace(fiva3, ",", ".") & "," & Replace(fiva4, ",", ".") & "," & Replace(fvaliva1, ",", ".") & "," & Replace(fvaliva2, ",", ".") & "," & Replace(fvaliva3, ",", ".") _
                       & "," & Replace(fvaliva4, ",", ".") & "," & Replace(fotrimp, ",", ".") & "," & Replace(fdescuento, ",", ".") & "," & Replace(frecargo, ",", ".") & "," & Replace(fefe, ",", ".") & "," & Replace(ftr1, ",", ".") & "," & Replace(fvisa, ",", ".") & "," & Replace(fmaster, ",", ".") _
                       & "," & Replace(famerica, ",", ".") & "," & Replace(fche, ",", ".") & "," & Replace(fotr, ",", ".") & "," & Replace(fncd, ",", ".") & "," & Replace(fpco, ",", ".") & "," & Replace(fretpago1, ",", ".") & "," & Replace(fretis, ",", ".") _
                       & "," & Replace(fcupon, ",", ".") & "," & Replace(fespecial, ",", ".") & "," & Replace(facumul, ",", ".") & ",'" & Replace(fcondicion, "'", "") & "','" & Replace(fvencimiento, "'", "") & "','" & Left(Replace(ftransporte, "'", ""), 20) & "','" & Val(fidvende) & "','" & Left(Replace(fvende, "'", ""), 70) _
                       & "','" & Left(Replace(fcajas, "'", ""), 6) & "','" & Left(Replace(UsuarioDiario, "'", ""), 50) & "','" & Left(Replace(YoSoy, "'", ""), 50) & "','" & Left(Replace(fcodetipo, "'", ""), 4) & "','" & Left(Replace(fserialmaquina, "'", ""), 20) & "','" & Left(Replace(lAZz, "'", ""), 12) & "'," & Replace(fcobros, ",", ".") & "," _
                       & "0," & Replace(feliva4, ",", ".") & "," & Replace(feliva5, ",", ".") & "," & Replace(feliva6, ",", ".") & ",'','','" & Left(Mone.ToString(), 5) & "','','" & Left(Replace(fdetallepago, "'", ""), 82) & "'," & Val(fdetallef) & "," & Fimport & ",'" & Left(Replace(fuuid, "'", ""), 50) _
                       & "'," & fcheckpos & ");") = True Then
            ' Success simply mirrors the Boolean CrearVarios gave back for the INSERT.
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Maps payment numbers 1 through 12 to fixed labels. Number 9 is built from IVApais at call
    ''' time. Any other value, including 0 or a negative number, yields "Ningun Pago".
    ''' </summary>
    Friend Function Devolver_MediosdePago(ByVal lin As Short) As String

        If lin = 1 Then
            Devolver_MediosdePago = "Efectivo"
        ElseIf lin = 2 Then
            Devolver_MediosdePago = "Tarjeta 1"
        ElseIf lin = 3 Then
            Devolver_MediosdePago = "Tarjeta 2"
        ElseIf lin = 4 Then
            Devolver_MediosdePago = "Cheque"
        ElseIf lin = 5 Then
            Devolver_MediosdePago = "Otros Pagos"
        ElseIf lin = 6 Then
            Devolver_MediosdePago = "Nota de Credito"
        ElseIf lin = 7 Then
            Devolver_MediosdePago = "Pago Multiple"
        ElseIf lin = 8 Then
            Devolver_MediosdePago = "Credito"
        ElseIf lin = 9 Then
            Devolver_MediosdePago = "Retencion " & IVApais.ToString()
        ElseIf lin = 10 Then
            Devolver_MediosdePago = "Retencion ISLR"
        ElseIf lin = 11 Then
            Devolver_MediosdePago = "Cesta Tickets"
        ElseIf lin = 12 Then
            Devolver_MediosdePago = "Otra Moneda"
        Else
            Devolver_MediosdePago = "Ningun Pago"
        End If

    End Function


    ''' <summary>
    ''' Builds the 17 sale-line columns, then tries to size the first nine from the B2S1LI.DAT file
    ''' under RLocaL.
    ''' </summary>
    Friend Sub eLocal_inicia(ByVal obji As Object)
        Dim o As Integer
        Dim cfg() As Integer
        Dim DgC As DataGridView = obji

        ' A grid that already has more than one column is left alone, so repeated calls keep
        ' existing columns and widths.
        If DgC.ColumnCount > 1 Then
            Exit Sub
        End If

        ' Clears a grid that holds zero or one column before the full set is added.
        DgC.Columns.Clear()

        ' The integer first argument becomes the column name ("0", "1", ...), and the second is
        ' the header text.
        DgC.Columns.Add(0, "Cantidad")
        DgC.Columns.Add(1, "Codigo")
        DgC.Columns.Add(2, "Descripción")
        DgC.Columns.Add(3, "Precio")
        DgC.Columns.Add(4, "Sub Total")
        ' The tax column header takes its text from IVApais.
        DgC.Columns.Add(5, IVApais.ToString())
        DgC.Columns.Add(6, "Tipo")
        DgC.Columns.Add(7, "Departamento")
        DgC.Columns.Add(8, "Den")
        DgC.Columns.Add(9, "Costos")
        DgC.Columns.Add(10, "CMD")
        DgC.Columns.Add(11, "CMDR")
        DgC.Columns.Add(12, "Ct1")
        DgC.Columns.Add(13, "Ct2")
        DgC.Columns.Add(14, "Ct3")
        DgC.Columns.Add(15, "msg kitchen")
        DgC.Columns.Add(16, "Otpss")

        DgC.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DgC.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DgC.Columns(9).Visible = False 'de no cambiar debidoa la funcionalidad del sub de cambio precio y coste en 
        'pos pago local


        If Not My.Computer.FileSystem.FileExists(RLocaL & "B2S1LI.DAT") Then Exit Sub
        ' Indices 0 to 18 are allowed. A file with more than 19 lines overflows cfg and ends in
        ' the Catch defaults.
        ReDim cfg(18)

        'una manerita de cargar las columnas con su respectivo ancho.
        Try
            ' File number 1 is fixed rather than taken from FreeFile.
            FileOpen(1, RLocaL & "B2S1LI.DAT", OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
            Do While Not EOF(1)
                ' Each line is read with Val, so a blank or non-numeric line gives width 0.
                cfg(o) = Val(LineInput(1))
                o += 1
            Loop
            ' The file path only sets widths for columns 0 to 8. Columns 10 to 15 get widths only
            ' in the Catch block.
            DgC.Columns(0).Width = cfg(0)
            DgC.Columns(1).Width = cfg(1)
            DgC.Columns(2).Width = cfg(2)
            DgC.Columns(3).Width = cfg(3)
            DgC.Columns(4).Width = cfg(4)
            DgC.Columns(5).Width = cfg(5)
            DgC.Columns(6).Width = cfg(6)
            DgC.Columns(7).Width = cfg(7)
            DgC.Columns(8).Width = cfg(8)

            FileClose(1)

        Catch ex As Exception

            ' Reached on any read or width error, and the full default width set is applied. The
            ' Finally block still runs after Exit Sub.
            DgC.Columns(0).Width = 100
            DgC.Columns(1).Width = 50
            DgC.Columns(2).Width = 220
            DgC.Columns(3).Width = 100
            DgC.Columns(4).Width = 50
            DgC.Columns(5).Width = 70
            DgC.Columns(6).Width = 60
            DgC.Columns(7).Width = 100
            DgC.Columns(8).Width = 100
            DgC.Columns(10).Width = 40
            DgC.Columns(11).Width = 40
            DgC.Columns(12).Width = 0
            DgC.Columns(13).Width = 0
            DgC.Columns(14).Width = 0
            DgC.Columns(15).Width = 0
            Exit Sub
        Finally
            FileClose(1)
        End Try


    End Sub

    ''' <summary>
    ''' quinfue is the bank id and mas is operator text placed straight into the SQL. For example,
    ''' "+" with 1500,5 gives "btotal = btotal + 1500.5". With NoModifibanco set to True, the
    ''' balance update is skipped and only the movement line is logged.
    ''' </summary>
    Friend Function Ad_banco_mov(ByVal quinfue As Integer, ByVal mas As String, ByVal valorToTal As Double, _
                                       ByVal cfecha As String, ByVal ref As String, ByVal concept As String _
                                       , Optional ByVal NoModifibanco As Boolean = False) As Boolean

        ' Bank id 0 is refused before anything is written.
        If Val(quinfue) = 0 Then Return False

        If Not NoModifibanco Then
            If CrearVarios("UPDATE banco SET btotal = btotal " & mas & " " & Replace(valorToTal, ",", ".") & " " &
                           "where bid ='" & Val(quinfue) & "';") = False Then
                ' When the balance update fails, no movement line is written.
                Return False
            End If
        End If

        Dim movimiento, mes As String,
        pueBanco As Short,
            mifecha As Date

        ' The record opens with "{" and holds date, concept, reference, amount and sign separated
        ' by tabs. A trailing 0 is added when it is printed. The amount here uses default
        ' ToString, without the comma-to-dot swap.
        movimiento = "{" & cfecha & vbTab & concept & vbTab & ref & vbTab & valorToTal & vbTab & mas

        mifecha = eformatTime(cfecha)
        ' Gives a three-letter upper-case month plus "-" and the year. For example, if Dev_Mes(3)
        ' returns "Marzo", the result is "MAR-" followed by the year.
        mes = Left(Dev_Mes(mifecha.Month), 3).ToUpper & "-" & mifecha.Year

        ' There is one file per bank and month under Servicios. Bank 7 in that month writes to
        ' "7MAR-<year>.ban".
        Dim archivo As String = RGlobaL & Empfolder & "Servicios\" & quinfue & mes & ".ban"
        ' FreeFile picks an unused file number so this append does not clash with other open
        ' files.
        pueBanco = FreeFile()
        Try
            FileOpen(pueBanco, archivo, OpenMode.Append, OpenAccess.Default, OpenShare.Default, -1)
            PrintLine(pueBanco, movimiento & vbTab & 0)
            FileClose(pueBanco)
            ' If the append fails after the balance was already updated, False is returned but the
            ' balance change stays.
            Return True
        Catch ex As Exception
            FileClose(pueBanco)
            Return False
        Finally
            FileClose(pueBanco)
        End Try
    End Function

    ''' <summary>
    ''' idetbanco holds entries separated by "|". Each entry is split on "*": field 0 is the date, 1
    ''' the reference, 2 the bank id and 4 the amount. Text of five characters or fewer skips all
    ''' work and returns the default False.
    ''' </summary>
    Friend Function ADD_RemoBanks(ByVal idetbanco As String, ByVal tip As String, ByVal describelo As String) As Boolean
        Dim bancos() As String,
           cuita() As String
        Dim syB, syCero, y As Integer

        If idetbanco.Length > 5 Then
            Try
                'metemos cada banco
                bancos = Split(idetbanco, "|") 'varios bancos
                syCero = 0
                ' Stops one short of the last element, so the text after the final "|" is ignored.
                ' For example, "a|b|" processes a and b.
                For y = LBound(bancos) To UBound(bancos) - 1
                    cuita = Split(bancos(y), "*")
                    'Actualiza cada banco
                    If Ad_banco_mov(Val(cuita(2)), tip, cuita(4), cuita(0), cuita(1), describelo) Then
                        syB = syB + 1
                    Else
                        syCero = syCero + 1
                    End If
                Next
                ' Majority rule: 2 successes and 1 failure give True, while 1 and 1 give False.
                If syB > syCero Then
                    Return True
                Else
                    Return False
                End If

            Catch ex As Exception
                ' An entry with fewer than five "*" fields throws here. Movements applied for
                ' earlier entries are not undone.
                Return False
            End Try
        Else

        End If
    End Function

    ''' <summary>
    ''' Uses the same "|" and "*" list format as ADD_RemoBanks. Fields 0 to 2 of each entry go to
    ''' Ad_Cheque_mov along with the type, Edatel, order number and description. Input of five
    ''' characters or fewer returns the default False.
    ''' </summary>
    Friend Function ADD_RemCheq(ByVal Idetbanco As String, ByVal Tip As Short, ByVal Describelo As String, ByVal PedidoN As Integer,
                                          ByVal Edatel As String) As Boolean


        Dim banks() As String,
                dyos() As String
        Dim x, syB, syCero As Integer

        If Idetbanco.Length > 5 Then
            Try

                If Idetbanco = "" Then Exit Function

                banks = Split(Idetbanco, "|") 'varios bancos
                syCero = 0

                ' As in ADD_RemoBanks, the segment after the last "|" is never processed.
                For x = LBound(banks) To UBound(banks) - 1


                    dyos = Split(banks(x), "*")

                    'Actualiza cada banco
                    If Ad_Cheque_mov(dyos(0), dyos(1), dyos(2), Tip, Edatel, PedidoN, Describelo) Then
                        syB = syB + 1
                    Else
                        syCero = syCero + 1
                    End If

                Next
                ' Succeeds only when successful cheque entries outnumber failed ones, so a tie
                ' returns False.
                If syB > syCero Then
                    Return True
                Else
                    Return False
                End If

            Catch ex As Exception

                ' A short entry or a failed conversion ends the loop. Entries already handled stay
                ' applied.
                Return False

            End Try

        Else

        End If
    End Function

#End Region

End Module
