' Prints three kinds of document on the Bixolon printer by sending text commands through
' Impr_thfka.SendCmd: an operator closing report built from form controls, a receipt copied from a
' text file, and a payment receipt built from a tab-separated string. Each method first cancels a
' pending transaction when either status check reports one. It then opens the document with an
' "80$" command and returns False if that fails. Body lines go out with "800" or "80*", and the
' document is closed with "810". Any exception shows a message box, cancels the transaction and
' returns False.
Imports JalvaFen.modMaster

Partial Public Class Bixolon


    ''' <summary>
    ''' isizes is the line width in characters, used for truncation, separator lines and the amount
    ''' columns; a width below 18 makes Left raise on a negative length, which the Catch handles.
    ''' </summary>
    Friend Function BIO_Operador(ByVal isizes As Short) As Boolean
        Dim Control2 As Boolean = False
        If BIO_GetReadStatus() Or BIO_StatusEstado() Then BIO_CancelTR()
        Try

            ' Only this opening send and the closing send are checked; failures of the body lines
            ' in between are ignored.
            Control2 = Impr_thfka.SendCmd("80$" & Microsoft.VisualBasic.Left("INFORME OPERADOR " & UsuarioDiario, isizes))
            If Not Control2 Then
                BIO_Operador = False
                Exit Function
            End If

            ' These header lines come from labels on the info and main forms and are not truncated
            ' to isizes.
            Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))
            Impr_thfka.SendCmd("800" & "Hora de Inicio " & info.Label2.Text)
            Impr_thfka.SendCmd("800" & "Hora de Cierre " & main.lblhora.Text)
            Impr_thfka.SendCmd("800" & "Fecha de Inicio " & info.Label4.Text)
            Impr_thfka.SendCmd("800" & "Fecha de cierre " & main.lblfecaja.Text)
            Impr_thfka.SendCmd("800" & "Equipo " & YoSoy)

            Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))
            ' Column layout is description, space, amount: with isizes 40 the description gets 22
            ' characters and the right-aligned amount 17, filling 40.
            Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("Descripción" & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & "Monto", 17))
            Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))

            ' One line per grid row, with column 0 as the description and column 1 as the amount;
            ' a non-numeric amount makes CDbl throw.
            For i = 0 To info.db1.RowCount - 1
                ' An amount of 1234.5 becomes Mone followed by "1,234.50", left-padded with spaces
                ' and then cut to the rightmost 17 characters.
                Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left(info.db1.Item(0, i).Value & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & Format(CDbl(info.db1.Item(1, i).Value), "#,##0.00"), 17))
            Next


            Impr_thfka.SendCmd("80*" & Microsoft.VisualBasic.Left("Totales " & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & Format(CDbl(info.lbltotalventa.Text), "#,##0.00"), 17))
            Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("Totales en Caja " & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & Format(CDbl(info.txtcaja.Text), "#,##0.00"), 17))

            ' A failed close refreshes the status but, unlike the Catch path, does not cancel the
            ' transaction.
            Control2 = Impr_thfka.SendCmd("810" & "   ")
            If Not Control2 Then
                BIO_GetReadStatus()
                BIO_Operador = False
                Exit Function
            End If
            BIO_Operador = True
        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", vbCritical, "Error al imprimir")
            BIO_CancelTR()
            BIO_Operador = False
        End Try
    End Function

    ''' <summary>
    ''' detmon is a file path; in VB an empty string also equals Nothing, so both exit early with
    ''' the default False.
    ''' </summary>
    Friend Function BIO_ReciboPOS(ByVal detmon As String, ByVal isizes As Short) As Boolean
        Dim Control2 As Boolean = False
        Dim Errores As Integer

        If BIO_GetReadStatus() Or BIO_StatusEstado() Then BIO_CancelTR()
        If detmon = Nothing Then
            Exit Function
        End If

        Try
            Dim strFileDet As String = detmon
            If Not My.Computer.FileSystem.FileExists(strFileDet) Then
                Return False
            End If
            Dim strDet As New System.Text.StringBuilder
            strDet.Length = 0
            Try
                Dim Det() As String
                ' File number 1 is hard-coded; read errors are swallowed and whatever lines were
                ' already appended are still printed.
                FileOpen(1, strFileDet, OpenMode.Input)
                ReDim Det(6)
                Do While Not EOF(1)
                    Dim strLine As String
                    strLine = LineInput(1)
                    strDet.Append(strLine & "|")
                Loop
                FileClose(1)
            Catch ex As Exception
            Finally
                FileClose(1)
            End Try

            If strDet.ToString = Nothing Then Exit Function

            ' Lines "A" and "B" give "A|B||", which splits into A, B, "", ""; the loop stops one
            ' before UBound and prints A, B and one blank line. A "|" inside a line splits it into
            ' two printed lines.
            Dim detp() As String = Split(strDet.ToString & "|", "|")
            Control2 = Impr_thfka.SendCmd("80$" & "   ")
            If Not Control2 Then
                Return False
            End If

            For i As Integer = 0 To UBound(detp) - 1
                ' A failed line is counted but printing continues.
                Control2 = Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left(detp(i), isizes))
                If Not Control2 Then Errores += 1
            Next
            Impr_thfka.SendCmd("800" & "     ")
            Control2 = Impr_thfka.SendCmd("810" & "   ")
            If Not Control2 Then
                BIO_GetReadStatus()
                Return False
            End If
            Return True
        Catch ex As Exception
            MsgBox("Ocurrió un Error en documento", vbCritical, "Error al imprimir")
            BIO_CancelTR()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' detmon holds tab-separated fields; the code reads indexes 0 to 9, so fewer than ten fields
    ''' raise an index error, which the Catch handles.
    ''' </summary>
    Friend Function BIO_ReciboPago(ByVal detmon As String, ByVal isizes As Short) As Boolean

        Dim Control2 As Boolean = False
        If BIO_GetReadStatus() Or BIO_StatusEstado() Then BIO_CancelTR()
        Try

            Dim det() As String = New String(12) {}
            If detmon = Nothing Then
                Exit Function
            End If

            ' Split replaces the preallocated array, so its size comes only from the tab count.
            det = Split(detmon, vbTab)
            Control2 = Impr_thfka.SendCmd("80$" & "RECIBO")
            If Not Control2 Then
                Return False
            End If
            Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))
            Impr_thfka.SendCmd("800" & "   " & "Hemos recibido de:")

            ' Field 2 is the payer name; field 3 is printed after the IDpais label and field 1
            ' after "ID".
            Impr_thfka.SendCmd("80*" & Microsoft.VisualBasic.Left(det(2).ToUpper, isizes))
            Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left(IDpais.ToString & ": " & det(3).ToUpper & "  " & "ID " & det(1), isizes))


            Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("Por concepto de: " & det(0).ToUpper, isizes))
            Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("Documento #: " & det(4).ToUpper & " Por " & Mone.ToString & det(8), isizes))
            Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("Deuda Inicial " & Mone.ToString & det(5).ToUpper & ", Del: " & det(6), isizes))


            ' Current debt is field 7 minus field 8, rounded to decTot places: 100 and 35.5 print
            ' 64.5. A non-numeric field 8 counts as 0, and the line is skipped when field 7 is not
            ' numeric.
            If IsNumeric(det(7)) Then
                Dim deudainicial As Double = det(7)
                Dim Pagos As Double
                If IsNumeric(det(8)) = True Then
                    Pagos = det(8)
                Else
                    Pagos = 0
                End If
                Impr_thfka.SendCmd("80*" & Microsoft.VisualBasic.Left("Deuda Actual " & Mone.ToString & Math.Round(deudainicial - Pagos, decTot), isizes))
            End If

            Impr_thfka.SendCmd("800" & "                       ")
            Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("Forma de Pago: " & det(9).ToUpper, isizes))
            Impr_thfka.SendCmd("800" & "     ")
            Impr_thfka.SendCmd("800" & "Firma")
            Impr_thfka.SendCmd("800" & "Sello")
            ' A failed close only refreshes the status before returning False.
            Control2 = Impr_thfka.SendCmd("810" & "   ")
            If Not Control2 Then
                BIO_GetReadStatus()
                Return False
            End If
            Return True
        Catch ex As Exception
            MsgBox("Ocurrió un Error en documento", vbCritical, "Error al imprimir")
            BIO_CancelTR()
            Return False
        End Try

    End Function

End Class
