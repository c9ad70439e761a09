' Checks each row of the dbi1 grid against the column mapping chosen in the combo boxes c1 and c3
' to c12, and lists failing rows in db2. Both routines clear db2 first, walk dbi1 in row order and
' move Pb1 to the current row index. Only a run with no failing row enables btnsave and btninicia
' and sets lblstatus to "Revisado". REVISAR checks the full product mapping and returns the result
' as a Boolean. REVISAR2 makes a lighter check on the code, c3 and c4, and reports through message
' boxes and a text file on the desktop.
Imports System.Text
Partial Public Class ImportarBasetxt
    Inherits System.Windows.Forms.Form

#Region "Funciones para Revisar"

    ''' <summary>
    ''' Returns True only when every row of dbi1 passes. Values are worked out per row only to
    ''' detect errors; none of them is written back to the grid. CANERROR counts one row's errors,
    ''' and Exito_Cont and Errores_Cont count rows across the run.
    ''' </summary>
    Private Function REVISAR() As Boolean
        Dim Errores_Cont As Integer
        Dim Exito_Cont As Integer
        Dim CANERROR As Integer
        Dim EXISTENCIA As Double
        Dim CODMARCA As Double

        Dim CONTADOR As Integer
        Dim COD_PROD As Double
        Dim MARCA As StringBuilder
        Dim DESCRI As New StringBuilder
        Dim DESCERROR As String
        Dim IVA As Double
        Dim PREC1 As Double
        Dim PREC2 As Double
        Dim CODALFA As New StringBuilder
        Dim CODUNIDAD As StringBuilder


        CODUNIDAD = New StringBuilder
        Dim UNIDADVENTA As New StringBuilder
        MARCA = New StringBuilder
        ' Clearing db2 first means it lists only the failures from this pass.
        db2.Rows.Clear()

        For CONTADOR = 0 To dbi1.Rows.Count - 1

            ' These values are reset for each row so a failing row does not reuse the code, stock
            ' or price 1 of the row before it. DESCERROR keeps only the last message set for the
            ' row, so a row with several errors shows one of them.
            CODUNIDAD.Length = 0
            EXISTENCIA = 0.0
            PREC1 = 0.0
            DESCERROR = Nothing
            CANERROR = 0

            If c1.Text = "Columna actual" Then
                CODUNIDAD.Append(dbi1.Item(0, CONTADOR).Value)
            ElseIf c1.Text = "crear numerico" Then
                CODUNIDAD.Append(CONTADOR)
            ElseIf c1.Text = "crear alfanumerico" Then
                ' Takes the first four characters of column 2 and adds the row index. For "ABCDEF"
                ' on row 5 this gives "ABCD5".
                CODUNIDAD.Append(Strings.Left(CStr(dbi1.Item(2, CONTADOR).Value), 4) & CONTADOR)
            Else
                ' An unknown option leaves CODUNIDAD empty, so the check below also fires. The row
                ' gets 2 errors and the message "Codigo Vacio".
                CANERROR = CANERROR + 1
            End If

            If (CODUNIDAD.ToString = "") Then
                DESCERROR = "Codigo Vacio"
                CANERROR = CANERROR + 1
            End If

            'CODMARCA
            If c3.Text = "Columna actual" Then
                ' A non-numeric value in column 2 becomes 0 and is not counted as an error.
                If IsNumeric(dbi1.Item(2, CONTADOR).Value) Then
                    CODMARCA = CDbl(dbi1.Item(2, CONTADOR).Value)
                Else
                    CODMARCA = 0.0
                End If
            End If

            'IVA
            MARCA.Length = 0
            If c7.Text = "Columna actual" Then
                ' The accepted values are compared after removing spaces and ignoring case.
                If UCase(Replace(dbi1.Item(6, CONTADOR).Value, " ", "")) = "IVA1" Or UCase(Replace(dbi1.Item(6, CONTADOR).Value, " ", "")) = "IVA2" Or UCase(Replace(dbi1.Item(6, CONTADOR).Value, " ", "")) = "IVA3" Or UCase(Replace(dbi1.Item(6, CONTADOR).Value, " ", "")) = "(E)" Or UCase(Replace(dbi1.Item(6, CONTADOR).Value, " ", "")) = "EXENTO" Then
                    ' The value is stored in its normalized form, so " iva 1" becomes "IVA1". A
                    ' column value of "(E)" stays "(E)", while a fixed c7 choice of "(E)" stores
                    ' "EXENTO". Neither matches any IVA case below, so prices are left unadjusted.
                    MARCA.Append(UCase(Replace(dbi1.Item(6, CONTADOR).Value, " ", "")))
                Else
                    DESCERROR = "IVA en Columna"
                    CANERROR = CANERROR + 1
                End If
            ElseIf c7.Text = "IVA1" Then
                MARCA.Append("IVA1")
            ElseIf c7.Text = "IVA2" Then
                MARCA.Append("IVA2")
            ElseIf c7.Text = "IVA3" Then
                MARCA.Append("IVA3")
            ElseIf c7.Text = "(E)" Then
                MARCA.Append("EXENTO")
            Else
                ' Any other c7 text falls back to EXENTO without counting an error.
                MARCA.Append("EXENTO")
            End If

            'PRECIO 1
            If c4.Text = "Columna actual" Then
                If IsNumeric(dbi1.Item(3, CONTADOR).Value) Then
                    PREC1 = CDbl(dbi1.Item(3, CONTADOR).Value)
                Else
                    PREC1 = 0.0
                End If
            ElseIf c4.Text = "Columna + iva" Then
                If IsNumeric(dbi1.Item(3, CONTADOR).Value) Then
                    PREC1 = CDbl(dbi1.Item(3, CONTADOR).Value)
                    ' Only positive prices are adjusted. When MARCA is not IVA1, IVA2 or IVA3, the
                    ' price stays as read.
                    If PREC1 > 0 Then
                        Select Case MARCA.ToString
                            ' The rate is formatted as "00.00" and any comma or dot is removed,
                            ' because Val only reads a dot as the decimal mark. "1." is then put in
                            ' front of the result. A rate of 12 gives "1.1200", and Val reads it
                            ' as 1.12. A price of 100 becomes 112.
                            Case "IVA1" : PREC1 *= Val("1." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", ""))
                            ' The "00.00" format keeps the leading zero. A rate of 5 gives
                            ' "05.00", then "0500", then 1.0500. Without that zero it would be
                            ' read as 1.5.
                            Case "IVA2" : PREC1 *= Val("1." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", ""))
                            Case "IVA3" : PREC1 *= Val("1." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", ""))
                        End Select
                    End If
                Else
                    PREC1 = 0.0
                End If
            ElseIf c4.Text = "Columna - iva" Then
                If IsNumeric(dbi1.Item(3, CONTADOR).Value) Then
                    PREC1 = CDbl(dbi1.Item(3, CONTADOR).Value)
                    If PREC1 > 0 Then
                        Select Case MARCA.ToString
                            ' Dividing by the same factor takes the tax back out. With a rate of
                            ' 12, a price of 112 becomes 100.
                            Case "IVA1" : PREC1 /= Val("1." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", ""))
                            Case "IVA2" : PREC1 /= Val("1." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", ""))
                            Case "IVA3" : PREC1 /= Val("1." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", ""))
                        End Select
                    End If
                Else
                    PREC1 = 0.0
                End If
            ElseIf c4.Text = "No incluir" Then
                PREC1 = 0.0
            Else
                CANERROR = CANERROR + 1
                DESCERROR = "Precio de Venta 1"
            End If
            ' Rounding to decRen places happens on every path. On the error path PREC1 is still
            ' the 0 it was reset to.
            PREC1 = Math.Round(PREC1, decRen)

            'EXISTENCIA
            If c5.Text = "Columna actual" Then
                If IsNumeric(dbi1.Item(4, CONTADOR).Value) Then
                    EXISTENCIA = CDbl(dbi1.Item(4, CONTADOR).Value)
                Else
                    EXISTENCIA = 0.0
                End If
            ElseIf c5.Text = "No incluir" Then
                EXISTENCIA = 0.0
            Else
                ' A non-numeric stock value becomes 0 quietly. Only an unknown c5 option counts as
                ' an error.
                DESCERROR = "Error en existencia"
                CANERROR = CANERROR + 1
            End If

            'DESCRIPCION
            DESCRI.Length = 0
            If c6.Text = "Columna actual" Then
                DESCRI.Append(dbi1.Item(5, CONTADOR).Value)
            ElseIf c6.Text = "No incluir" Then
                DESCRI.Append("")
            Else
                ' Any other c6 text becomes the same description for every row, cut to 70
                ' characters.
                DESCRI.Append(Strings.Left(c6.Text, 70))
            End If

            'SE VENDE POR
            UNIDADVENTA.Length = 0
            If c8.Text = "Columna actual" Then
                ' The column value must match exactly, including case. Anything else, such as
                ' "kg", becomes "UNI" without an error.
                If dbi1.Item(7, CONTADOR).Value = "UNI" Then
                    UNIDADVENTA.Append("UNI")
                ElseIf dbi1.Item(7, CONTADOR).Value = "LIT" Then
                    UNIDADVENTA.Append("LIT")
                ElseIf dbi1.Item(7, CONTADOR).Value = "MTS" Then
                    UNIDADVENTA.Append("MTS")
                ElseIf dbi1.Item(7, CONTADOR).Value = "KG" Then
                    UNIDADVENTA.Append("KG")
                Else
                    UNIDADVENTA.Append("UNI")
                End If
            ElseIf c8.Text = "UNI" Then
                UNIDADVENTA.Append("UNI")
            ElseIf c8.Text = "LIT" Then
                UNIDADVENTA.Append("LIT")
            ElseIf c8.Text = "MTS" Then
                UNIDADVENTA.Append("MTS")
            ElseIf c8.Text = "KG" Then
                UNIDADVENTA.Append("KG")
            Else
                UNIDADVENTA.Append("UNI")
            End If

            'CODIGO ALFANUMERICO
            CODALFA.Length = 0
            If c9.Text = "Columna actual" Then
                CODALFA.Append(dbi1.Item(8, CONTADOR).Value)
            ElseIf c9.Text = "No incluir" Then
                CODALFA.Append("")
            Else
                ' Any other c9 text is used as the same alphanumeric code for every row.
                CODALFA.Append(c9.Text)
            End If

            'PRECIO 2
            If c10.Text = "Columna actual" Then
                ' Price 2 follows the same rules as price 1, using column 9 and the same MARCA
                ' from this row.
                If IsNumeric(dbi1.Item(9, CONTADOR).Value) Then
                    PREC2 = CDbl(dbi1.Item(9, CONTADOR).Value)
                Else
                    PREC2 = 0.0
                End If
            ElseIf c10.Text = "Columna + iva" Then
                If IsNumeric(dbi1.Item(9, CONTADOR).Value) Then
                    PREC2 = CDbl(dbi1.Item(9, CONTADOR).Value)
                    If PREC2 > 0 Then
                        Select Case MARCA.ToString
                            Case "IVA1" : PREC2 *= Val("1." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", ""))
                            Case "IVA2" : PREC2 *= Val("1." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", ""))
                            Case "IVA3" : PREC2 *= Val("1." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", ""))
                        End Select
                    End If
                Else
                    PREC2 = 0.0
                End If
            ElseIf c10.Text = "Columna - iva" Then
                If IsNumeric(dbi1.Item(9, CONTADOR).Value) Then
                    PREC2 = CDbl(dbi1.Item(9, CONTADOR).Value)
                    If PREC2 > 0 Then
                        Select Case MARCA.ToString
                            Case "IVA1" : PREC2 /= Val("1." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", ""))
                            Case "IVA2" : PREC2 /= Val("1." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", ""))
                            Case "IVA3" : PREC2 /= Val("1." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", ""))
                        End Select
                    End If
                Else
                    PREC2 = 0.0
                End If
            ElseIf c10.Text = "No incluir" Then
                PREC2 = 0.0
            Else
                CANERROR = CANERROR + 1
                DESCERROR = "Precio de Venta 2"
            End If
            PREC2 = Math.Round(PREC2, decRen)

            'Deposito 1
            If c11.Text = "Columna actual" Then
                If IsNumeric(dbi1.Item(10, CONTADOR).Value) Then
                    COD_PROD = CDbl(dbi1.Item(10, CONTADOR).Value)
                Else
                    COD_PROD = 0.0
                End If
            ElseIf c11.Text = "No incluir" Then
                COD_PROD = 0.0
            Else
                CANERROR = CANERROR + 1
                DESCERROR = "Deposito 1"
            End If
            ' The deposit value from column 10 is rounded to three decimals.
            COD_PROD = Math.Round(COD_PROD, 3)

            'Costo
            If c12.Text = "Columna actual" Then
                If IsNumeric(dbi1.Item(11, CONTADOR).Value) Then
                    ' IVA holds the cost read from column 11 here, not a tax rate.
                    IVA = CDbl(dbi1.Item(11, CONTADOR).Value)
                Else
                    IVA = 0.0
                End If
            ElseIf c12.Text = "No incluir" Then
                IVA = 0.0
            Else
                CANERROR = CANERROR + 1
                DESCERROR = "Costo de factura"
            End If

            If CANERROR = 0 Then
                Exito_Cont += 1
            Else
                Errores_Cont += 1
                ' db2 receives the message followed by cells 0 to 12, with cell 7 passed twice.
                ' That makes 15 values, which must match the column order of db2.
                db2.Rows.Add(DESCERROR, dbi1(0, CONTADOR).Value, dbi1(1, CONTADOR).Value, dbi1(2, CONTADOR).Value, dbi1(3, CONTADOR).Value, dbi1(4, CONTADOR).Value, dbi1(5, CONTADOR).Value, dbi1(6, CONTADOR).Value, dbi1(7, CONTADOR).Value, dbi1(7, CONTADOR).Value, dbi1(8, CONTADOR).Value, dbi1(9, CONTADOR).Value, dbi1(10, CONTADOR).Value, dbi1(11, CONTADOR).Value, dbi1(12, CONTADOR).Value)
                ' ColorearLineas is passed the source grid, this row index and red.
                ColorearLineas(dbi1, CONTADOR, Color.Red)
            End If

            ' Pb1 shows how far the loop has got. It is reset to 0 only on success.
            Pb1.Value = CONTADOR
        Next

        ' On failure the buttons and status are left as they were, and Pb1 stays at the last row
        ' index.
        If Errores_Cont = 0 Then
            btnsave.Enabled = True
            btninicia.Enabled = True
            lblstatus.Text = "Revisado"
            Pb1.Value = 0
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Checks each row's code length and the mapping options in c3 and c4. It lists rows with a
    ''' short code in db2 and writes a count file when any row fails. Unlike REVISAR, it returns
    ''' nothing and reports through message boxes.
    ''' </summary>
    Private Sub REVISAR2()
        Dim errores As Integer
        Dim buenos As Integer
        Dim tempcod As New StringBuilder
        Dim unidad As New StringBuilder
        Dim CONTADOR As Integer
        Dim contar As StringBuilder
        Dim forcolor As New StringBuilder
        Dim CantError As Integer
        Dim ErrorCampos As Integer
        contar = New StringBuilder
        db2.Rows.Clear()
        Try
            For CONTADOR = 0 To dbi1.Rows.Count - 1

                tempcod.Length = 0
                CantError = 0
                tempcod.Append(Trim(dbi1.Item(0, CONTADOR).Value))
                ' The code is trimmed before the length check, so "7 " becomes "7" and fails. Only
                ' that cell is coloured red.
                If tempcod.Length < 3 Then
                    CantError += 1
                    dbi1.Item(0, CONTADOR).Style.ForeColor = Color.Red
                End If
                'DESCRIPCION
                contar.Length = 0
                ' contar, unidad and forcolor are filled from the row. Only the mapping options
                ' behind them decide whether the row fails.
                contar.Append(UCase(dbi1.Item(1, CONTADOR).Value))
                unidad.Length = 0
                If c3.Text = "Columna actual" Then
                    unidad.Append(dbi1.Item(2, CONTADOR).Value)
                ElseIf c3.Text = "No incluir" Then
                    unidad.Append("")
                Else
                    CantError += 1
                    ErrorCampos += 1
                End If
                forcolor.Length = 0
                If c4.Text = "Columna actual" Then
                    forcolor.Append(dbi1.Item(3, CONTADOR).Value)
                ElseIf c4.Text = "No incluir" Then
                    forcolor.Append("")
                Else
                    CantError += 1
                    ErrorCampos += 1
                End If
                ' CantError is reset for every row. A field mapping error stops the whole review
                ' with a message, while a short code only lists the row in db2.
                If ErrorCampos > 0 Then
                    ' ErrorCampos is never reset. Because c3 and c4 do not change during the loop,
                    ' a bad mapping is caught on the first row, before any row reaches db2. If
                    ' both combos are invalid the message reports 2 errors.
                    MsgBox("¡No se puede Importar el listado!" & vbNewLine & _
                    "Existen " & ErrorCampos & " Errores por asignación de Campos", MsgBoxStyle.Exclamation, "Datos incompatibles")
                    Exit Sub
                End If
                ' If adding to db2 fails, the exception is ignored, but the row has already been
                ' counted in errores.
                Try
                    If CantError = 0 Then
                        buenos += 1
                    Else
                        errores += 1
                        db2.Rows.Add(dbi1.Item(0, CONTADOR).Value, dbi1.Item(1, CONTADOR).Value, dbi1.Item(2, CONTADOR).Value, dbi1.Item(3, CONTADOR).Value)
                    End If
                Catch ex As Exception
                End Try
                Pb1.Value = CONTADOR
            Next
            If errores > 0 Then
                MsgBox("¡Surgieron algunos errores en la revisión!", MsgBoxStyle.Critical, "Ver lista de errores")
                Try
                    ' ArchivoClon is given the desktop file path and the text "Cantidad: " with
                    ' the error count. The file is opened with its associated program only if it
                    ' exists afterwards.
                    ArchivoClon(My.Computer.FileSystem.SpecialDirectories.Desktop + "\Productos que no se migraron correctamente.txt", "Cantidad: " & errores)
                    If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Desktop + "\Productos que no se migraron correctamente.txt") Then
                        Process.Start(My.Computer.FileSystem.SpecialDirectories.Desktop + "\Productos que no se migraron correctamente.txt")
                    End If
                Catch ew As Exception
                    ' If writing or opening the file throws, save is still enabled and btnrevisar
                    ' is disabled. The normal error path leaves both buttons unchanged.
                    MsgBox("¡Surgieron algunos errores criticos en la revisión!", MsgBoxStyle.Critical, "Lista de Errores")
                    btnsave.Enabled = True
                    btnrevisar.Enabled = False
                End Try
            Else
                ' Reports passing rows out of the total. Here buenos equals dbi1.Rows.Count,
                ' because every row passed.
                MsgBox("Exito al revisar listado " & buenos & " de " & dbi1.Rows.Count, MsgBoxStyle.Information, "Productos creados")
                btnsave.Enabled = True
                btninicia.Enabled = True
                lblstatus.Text = "Revisado"
                Pb1.Value = 0
            End If
        Catch ex As Exception
            ' Any exception not handled by the inner blocks ends the review with its message, and
            ' the buttons and status are left unchanged.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Lista de Errores")
        End Try
    End Sub

#End Region

End Class
