' Keeps twenty counters in the correlos table, reads and decrements them by a letter key, spells
' an amount out in Spanish words with cents, and adds sale totals to mesoneros and servifull. The
' counter functions share the myCommand, myAdapter, myData and CoN objects: each opens CoN with
' ConectaLe, fills myData from a SELECT and calls CN_Close before returning from the query.
' DisminuirNumbers writes through CrearVarios first and only then reopens the connection to read
' the new value. Num2Text needs no database and recurses, splitting a number into ranges and
' spelling each part.
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports System.ServiceModel
Imports TfhkaNet
Imports System.Data.Common
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports MySql.Data.Types
Imports System.Reflection

Partial Module modMaster

    ''' <summary>
    ''' Returns the current value of one counter column, or 0 when the connection fails, the table
    ''' has no rows or the query throws.
    ''' </summary>
    Friend Function LoadSecuencial_Numbers(iSec As Char) As Integer
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return 0

        Dim Campo As String = Nothing

        ' Letters a to n, then ñ, then o to s map to corre1 to corre20. Any other character leaves
        ' Campo as Nothing, so the SELECT has no column, Fill throws and the Catch returns 0.
        If iSec = "a" Then
            Campo = "corre1"
        ElseIf iSec = "b" Then
            Campo = "corre2"
        ElseIf iSec = "c" Then
            Campo = "corre3"
        ElseIf iSec = "d" Then
            Campo = "corre4"
        ElseIf iSec = "e" Then
            Campo = "corre5"
        ElseIf iSec = "f" Then
            Campo = "corre6"
        ElseIf iSec = "g" Then
            Campo = "corre7"
        ElseIf iSec = "h" Then
            Campo = "corre8"
        ElseIf iSec = "i" Then
            Campo = "corre9"
        ElseIf iSec = "j" Then
            Campo = "corre10"
        ElseIf iSec = "k" Then
            Campo = "corre11"
        ElseIf iSec = "l" Then
            Campo = "corre12"
        ElseIf iSec = "m" Then
            Campo = "corre13"
        ElseIf iSec = "n" Then
            Campo = "corre14"
        ElseIf iSec = "ñ" Then
            Campo = "corre15"
        ElseIf iSec = "o" Then
            Campo = "corre16"
        ElseIf iSec = "p" Then
            Campo = "corre17"
        ElseIf iSec = "q" Then
            Campo = "corre18"
        ElseIf iSec = "r" Then
            Campo = "corre19"
        ElseIf iSec = "s" Then
            Campo = "corre20"
        End If

        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select " & Campo & " FROM correlos;"
        Try
            Dim Numbers_x As Integer = 0
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                ' Only the first row is read, and Val turns a non-numeric cell into 0.
                Numbers_x = Val(myData.Rows(0)(Campo).ToString)

                CN_Close(CoN)
                Return Numbers_x
            Else

                CN_Close(CoN)
                Return Numbers_x
            End If
        Catch ex As Exception

            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Decrements one counter column and returns its new value, e.g. corre3 at 42 becomes 41 and 41
    ''' is returned.
    ''' </summary>
    Public Function DisminuirNumbers(ByVal iSec As Char) As Integer

        LoadSecuencial_Numbers(iSec)
        Dim campo As String
        Dim iConsul As String
        ' Same letter-to-column mapping as LoadSecuencial_Numbers; an unknown letter returns 0
        ' before any UPDATE runs.
        If iSec = "a" Then
            iConsul = "corre1 =corre1 - 1"
            campo = "corre1"
        ElseIf iSec = "b" Then
            iConsul = "corre2 =corre2 - 1"
            campo = "corre2"
        ElseIf iSec = "c" Then
            iConsul = "corre3 =corre3 - 1"
            campo = "corre3"

        ElseIf iSec = "d" Then
            iConsul = "corre4 =corre4 - 1"
            campo = "corre4"
        ElseIf iSec = "e" Then
            iConsul = "corre5 =corre5 - 1"
            campo = "corre5"
        ElseIf iSec = "f" Then
            iConsul = "corre6 =corre6 - 1"
            campo = "corre6"
        ElseIf iSec = "g" Then
            iConsul = "corre7 =corre7 - 1"
            campo = "corre7"
        ElseIf iSec = "h" Then
            iConsul = "corre8 =corre8 - 1"
            campo = "corre8"
        ElseIf iSec = "i" Then
            iConsul = "corre9 =corre9 - 1"
            campo = "corre9"
        ElseIf iSec = "j" Then
            iConsul = "corre10 =corre10 - 1"
            campo = "corre10"
        ElseIf iSec = "k" Then
            iConsul = "corre11 =corre11 - 1"
            campo = "corre11"
        ElseIf iSec = "l" Then
            iConsul = "corre12 =corre12 - 1"
            campo = "corre12"
        ElseIf iSec = "m" Then
            iConsul = "corre13 =corre13 - 1"
            campo = "corre13"
        ElseIf iSec = "n" Then
            iConsul = "corre14 =corre14 - 1"
            campo = "corre14"
        ElseIf iSec = "ñ" Then
            iConsul = "corre15 =corre15 - 1"
            campo = "corre15"
        ElseIf iSec = "o" Then
            iConsul = "corre16=corre16 - 1"
            campo = "corre16"
        ElseIf iSec = "p" Then
            iConsul = "corre17=corre17 - 1"
            campo = "corre17"
        ElseIf iSec = "q" Then
            iConsul = "corre18=corre18 - 1"
            campo = "corre18"
        ElseIf iSec = "r" Then
            iConsul = "corre19=corre19 - 1"
            campo = "corre19"
        ElseIf iSec = "s" Then
            iConsul = "corre20=corre20 - 1"
            campo = "corre20"
        Else
            Return 0
        End If

        Dim Resto As String

        ' Resto is a String, so this stores "0", and Return converts the text read back into the
        ' Integer result.
        Resto = 0
        ' The UPDATE has no WHERE clause, so every row of correlos is decremented. If CrearVarios
        ' returns False, execution reaches End Function and the Integer default of 0 is returned.
        If CrearVarios("UPDATE correlos SET " & iConsul & ";") Then
            If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return 0

            myData = New DataTable
            myCommand.Connection = CoN
            ' Rereads the column after the UPDATE so the caller gets the value as stored, not a
            ' locally computed one.
            myCommand.CommandText = "select " & campo & " FROM correlos"
            myAdapter.SelectCommand = myCommand

            Try

                myAdapter.Fill(myData)

                If myData.Rows.Count > 0 Then
                    Resto = myData.Rows(0)(campo).ToString
                End If

                CN_Close(CoN)
                Return Resto
            Catch ex As Exception

                CN_Close(CoN)
                Return Resto
            End Try

        End If
    End Function

    ''' <summary>
    ''' Spells the integer part of valueR in uppercase Spanish and appends up to two decimal digits
    ''' as cents. Both "." and "," are taken as the decimal mark, and non-numeric input becomes
    ''' CERO.
    ''' </summary>
    Public Function Num2Text(ByVal valueR As String) As String
        Dim Result As String
        Dim Decimales As String = Nothing
        valueR = Replace(valueR, ".", ",")
        If Not IsNumeric(valueR) Then
            valueR = 0
        End If
        ' Splits at the first comma: "1234.5" gives integer part 1234 and Decimales "5", which is
        ' later padded to "50".
        Dim PosDec As Integer = Val(InStr(1, valueR.ToString, ","))
        If PosDec > 0 Then
            Result = Mid(valueR, 1, PosDec - 1)
            Decimales = Mid(valueR, PosDec + 1, 2)
            valueR = Val(Result)
        End If
        Dim value As New Double
        value = CDbl(valueR)
        ' Inside this function, Num2Text with an argument is a recursive call, while Num2Text
        ' alone is the result being built.
        If value = 0 Then
            Num2Text = "CERO"
        ElseIf value = 1 Then
            Num2Text = "UN"
        ElseIf value = 2 Then
            Num2Text = "DOS"
        ElseIf value = 3 Then
            Num2Text = "TRES"
        ElseIf value = 4 Then
            Num2Text = "CUATRO"
        ElseIf value = 5 Then
            Num2Text = "CINCO"
        ElseIf value = 6 Then
            Num2Text = "SEIS"
        ElseIf value = 7 Then
            Num2Text = "SIETE"
        ElseIf value = 8 Then
            Num2Text = "OCHO"
        ElseIf value = 9 Then
            Num2Text = "NUEVE"
        ElseIf value = 10 Then
            Num2Text = "DIEZ"
        ElseIf value = 11 Then
            Num2Text = "ONCE"
        ElseIf value = 12 Then
            Num2Text = "DOCE"
        ElseIf value = 13 Then
            Num2Text = "TRECE"
        ElseIf value = 14 Then
            Num2Text = "CATORCE"
        ElseIf value = 15 Then
            Num2Text = "QUINCE"
        ElseIf value < 20 Then
            Num2Text = "DIECI" & Num2Text(CDbl(valueR) - 10)
        ElseIf value = 20 Then
            Num2Text = "VEINTE"
        ElseIf value < 30 Then
            Num2Text = "VEINTI" & Num2Text(CDbl(valueR) - 20)
        ElseIf value = 30 Then
            Num2Text = "TREINTA"
        ElseIf value = 40 Then
            Num2Text = "CUARENTA"
        ElseIf value = 50 Then
            Num2Text = "CINCUENTA"
        ElseIf value = 60 Then
            Num2Text = "SESENTA"
        ElseIf value = 70 Then
            Num2Text = "SETENTA"
        ElseIf value = 80 Then
            Num2Text = "OCHENTA"
        ElseIf value = 90 Then
            Num2Text = "NOVENTA"
        ElseIf value < 100 Then
            Num2Text = Num2Text(CStr(Int(CLng(valueR) \ 10) * 10)) & " Y " & Num2Text(CDbl(valueR) Mod 10)
        ElseIf value = 100 Then
            Num2Text = "CIEN"
        ElseIf value < 200 Then
            Num2Text = "CIENTO " & Num2Text(CDbl(valueR) - 100)
        ElseIf (value = 200) OrElse (value = 300) OrElse (value = 400) OrElse (value = 600) OrElse (value = 800) Then
            Num2Text = Num2Text(CStr(Int(CLng(valueR) \ 100))) & "CIENTOS"
        ElseIf value = 500 Then
            Num2Text = "QUINIENTOS"
        ElseIf value = 700 Then
            Num2Text = "SETECIENTOS"
        ElseIf value = 900 Then
            Num2Text = "NOVECIENTOS"
        ElseIf value < 1000 Then
            Num2Text = Num2Text(CStr(Int(CLng(valueR) \ 100) * 100)) & " " & Num2Text(CDbl(valueR) Mod 100)
        ElseIf value = 1000 Then
            Num2Text = "MIL"
        ElseIf value < 2000 Then
            Num2Text = "MIL " & Num2Text(CDbl(valueR) Mod 1000)
        ElseIf value < 1000000 Then
            Num2Text = Num2Text(CStr(Int(CLng(valueR) \ 1000))) & " MIL"
            If (CDbl(valueR) Mod 1000) <> 0 Then Num2Text = Num2Text & " " & Num2Text(CDbl(valueR) Mod 1000)
        ElseIf value = 1000000 Then
            Num2Text = "UN MILLON"
        ElseIf value < 2000000 Then
            Num2Text = "UN MILLON " & Num2Text(CDbl(valueR) Mod 1000000)
        ElseIf value < 1000000000000 Then
            Num2Text = Num2Text(CStr(Int(CDbl(valueR) / 1000000))) & " MILLONES "
            If (CDbl(valueR) - Int(CDbl(valueR) / 1000000) * 1000000) <> 0 Then Num2Text = Num2Text & " " & Num2Text(CDbl(valueR) - Int(CDbl(valueR) / 1000000) * 1000000)
        ElseIf value = 1000000000000 Then
            Num2Text = "UN BILLON"
        ElseIf value < 2000000000000 Then
            Num2Text = "UN BILLON " & Num2Text(CDbl(valueR) - Int(CDbl(valueR) / 1000000000000) * 1000000000000)
        Else
            Num2Text = Num2Text(CStr(Int(CDbl(valueR) / 1000000000000))) & " BILLONES"
            If (CDbl(valueR) - Int(CDbl(valueR) / 1000000000000) * 1000000000000) <> 0 Then Num2Text = Num2Text & " " & Num2Text(CDbl(valueR) - Int(CDbl(valueR) / 1000000000000) * 1000000000000)
        End If
        ' Val(Nothing) is 0, so input without decimals adds no cents. "00" is skipped too, while
        ' "05" appends ", CON 05 CTS.".
        If Val(Decimales) > 0 Then
            If Decimales.Length = 1 Then
                Decimales = Decimales & 0
            End If
            Num2Text = Num2Text & ", CON " & Decimales & " CTS."
        Else

        End If

        Return Num2Text
    End Function

    ''' <summary>
    ''' Adds a sale's commission and total to one mesoneros row and the commission to servifull, and
    ''' returns True only if both updates succeed.
    ''' </summary>
    Friend Function ComisionVende(id1 As String, totalC As Double, totalventa As Double) As Boolean
        Dim Ss(2) As String
        Dim ii As Integer
        ' The row key is the text before the first "-". An id1 with no dash is used whole.
        Ss = Split(id1, "-")
        ' Replace turns the Double into text and swaps a comma decimal separator for the dot SQL
        ' expects. The date text comes from main.lblfecaja.
        If CrearVarios _
("UPDATE mesoneros SET vfecha1 = '" & MySqlHelper.EscapeString(main.lblfecaja.Text) & "', vonce = vonce + " & Replace(totalC, ",", ".") & ", vdoce = vdoce + " & Replace(totalventa, ",", ".") & " WHERE vid ='" & MySqlHelper.EscapeString(Ss(0)) & "';") Then ii = 1 _
        Else ii = 0
        ' This UPDATE has no WHERE, so cuenta1 grows on every servifull row. It runs in its own
        ' CrearVarios call, so the first update stays applied if this one fails.
        If CrearVarios _
            ("UPDATE servifull SET cuenta1 = cuenta1 + " & Replace(totalC, ",", ".") & ";") Then ii += 1

        ' ii reaches 2 only when both CrearVarios calls returned True.
        If ii > 1 Then Return True Else Return False

    End Function

End Module
