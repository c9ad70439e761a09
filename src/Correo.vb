' Sends HTML mail over SMTP using settings read from a local data file. It also stores those
' settings, reads and writes a text template that is appended to the message body, and shifts text
' between two character patterns. Enviar_correo calls Open_Correo to get a '¦'-separated settings
' record, falls back to built-in values when there is none, and then adds the template from
' loadMail. Save_Correo and Made_php_Conf write the files that Open_Correo and loadMail read.
' Every file routine uses file number 1, so they must run one after another, each closing before
' the next opens.
Imports System.Net
Imports System.Net.Mail
Public Class Correo
    Dim patron_busqueda As String = "ABCDEFGHIJKLMNÑOPQRSTVWXYZabcdefghijklmnñopqrstvwxyz1234567890! Ü\#"

    Dim Patron_encripta As String = "S4BjDkfEMF6GWOH7RIJKCALNÑ2PQTV1XYZia8bc0deg9hlmn3ñop5qrstvwzxy" & "" & "£Éçãø"
    Function Enviar_correo(ByVal para As String, ByVal asunto As String, ByVal ccuerpo As String, ByVal adjunto As String, Optional ByVal msgoculto As String = "") As Boolean
        Dim Rs As String = Open_Correo()
        Dim de As String


        Dim servidor As String
        Dim puerto As Integer
        Dim usuario As String
        Dim clave As String
        Dim SSL As Short
        ' Open_Correo returns Nothing on failure, and VB string comparison treats Nothing and an
        ' empty string alike, so a missing or empty settings file both lead to the built-in
        ' values.
        If Rs = vbNullString Then
            de = "miprograma@correo.example"
            servidor = "smpt.gmail.com"
            puerto = 587
            usuario = ""
            clave = ""
            SSL = 0
        Else
            Dim T() As String = New String(8) {}
            ' Appending '¦1' adds a trailing field, so a six-field record (sender, server, port,
            ' user, password, default recipient) still yields T(6) = "1" and turns SSL on. A
            ' record with fewer fields makes the indexing below throw.
            T = Split(Rs & "¦" & CStr(1), "¦")
            de = T(0)
            servidor = T(1)
            puerto = CInt(T(2))
            usuario = T(3)
            clave = T(4)
            ' The stored recipient is used only when the caller passes none.
            If para = "" Then para = T(5)

            ' Val returns 0 for non-numeric text, which leaves SSL off.
            SSL = Val(T(6))
        End If

        para = Replace(para, " ", "")
        ' MailMessage and Bcc.Add take comma-separated lists, so semicolons are converted (a trailing one dropped).
        para = Replace(para, ";", ",").Trim(","c)
        msgoculto = Replace(msgoculto, " ", "")
        msgoculto = Replace(msgoculto, ";", ",")
        If para = "" Then
            Return False
        End If

        ' El Cuerpo Del Mensaje
        ccuerpo += loadMail(RGlobaL & Empfolder + "Servicios\", 1)

        Try
            Using m As New MailMessage(de, para, asunto, ccuerpo)
            m.Bcc.Clear()
            m.IsBodyHtml = True
            If msgoculto <> "" Then m.Bcc.Add(msgoculto)

            If adjunto <> vbNullString Then
                Dim att As New Attachment(adjunto) 'creamos el adjunto
                m.Attachments.Add(att) 'añadimos el adjunto al email
            End If

            ' Returning inside the nested Using blocks still disposes both the client and the
            ' message, along with its attachment.
            Using s As New SmtpClient(servidor, puerto)
            s.EnableSsl = (SSL <> 0)
            s.Credentials = New NetworkCredential(usuario, clave)
            s.Send(m)
            Return True
            End Using
            End Using
        Catch ex As Exception
            ' Any failure, from address parsing to delivery, is reported through Errores_locales
            ' and returns False.
            Errores_locales(Err.Number, ex.Message, "Al enviar correo electronico")
            Return False
        End Try
    End Function
    Friend Function Save_Correo(ByVal what_save As String) As Boolean


        Try

            ' Output mode truncates the file, so it holds only the latest settings line. The
            ' leading 'Ü' is the marker that Open_Correo strips.
            FileOpen(1, RGlobaL & Empfolder + "data\smail1.dbf", OpenMode.Output)
            PrintLine(1, "Ü" & what_save)

            FileClose(1)
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando configuración de mail")
            FileClose(1)
            Return False
        End Try

    End Function
    Friend Function Open_Correo() As String
        Dim load As String = ""

        Try

            FileOpen(1, RGlobaL & Empfolder + "data\smail1.dbf", OpenMode.Input)
            ' Only the last line is kept after the loop. Mid from position 2 drops its first
            ' character, which is the marker Save_Correo writes.
            Do Until EOF(1)
                load = (Mid(LineInput(1), 2))

            Loop

            FileClose(1)
            Return load
        Catch ex As Exception
            FileClose(1)
            Return vbNullString
        End Try
    End Function
    Function EncriptarCadena(ByVal cadena As String) As String
        ' Encripta la cadena carácter por carácter
        Dim cadenaEncriptada As String = ""
        ' The shift depends on both the string's length and the character's position. For example,
        ' a character at pattern index 3, at position 2 of a 5-character string, maps to
        ' Patron_encripta index (3+5+2) mod the pattern length, which is 10. Characters not found
        ' in patron_busqueda pass through unchanged.
        For a_indice As Integer = 0 To cadena.Length - 1
            cadenaEncriptada &= EncriptarCaracter(cadena.Substring(a_indice, 1), cadena.Length, a_indice)
        Next
        Return cadenaEncriptada
    End Function

    Private Function EncriptarCaracter(ByVal caracter As Char, ByVal variable As Integer, ByVal a_indice As Integer) As String
        Dim caracterEncriptado As String = ""
        If patron_busqueda.IndexOf(caracter) <> -1 Then
            Dim indice As Integer = (patron_busqueda.IndexOf(caracter) + variable + a_indice) Mod (patron_busqueda.Length)
            caracterEncriptado = Patron_encripta.Substring(indice, 1)
        Else
            caracterEncriptado = caracter
        End If
        Return caracterEncriptado
    End Function

    Function DesEncriptarCadena(ByVal cadena As String) As String
        Dim cadenaDesEncriptada As String = ""
        For a_indice As Integer = 0 To cadena.Length - 1
            cadenaDesEncriptada &= DesEncriptarCaracter(cadena.Substring(a_indice, 1), cadena.Length, a_indice)
        Next
        Return cadenaDesEncriptada
    End Function
    Private Function DesEncriptarCaracter(ByVal caracter As Char, ByVal variable As Integer, ByVal a_indice As Integer) As String
        Dim caracterDesEncriptado As String = ""
        If Patron_encripta.IndexOf(caracter) <> -1 Then
            Dim Auxiliar As Integer
            ' Decryption subtracts the same length and position offset. When the difference is
            ' zero or negative, patron_busqueda.Length is added, because VB Mod keeps the sign of
            ' the dividend. The final Mod then brings the index back into range.
            If Patron_encripta.IndexOf(caracter) - variable - a_indice > 0 Then
                Auxiliar = (Patron_encripta.IndexOf(caracter) - variable - a_indice) Mod (Patron_encripta.Length)
            Else
                Auxiliar = (patron_busqueda.Length + (Patron_encripta.IndexOf(caracter) - variable - a_indice) Mod (Patron_encripta.Length))
            End If

            Auxiliar = Auxiliar Mod Patron_encripta.Length
            caracterDesEncriptado = patron_busqueda.Substring(Auxiliar, 1)
        Else
            caracterDesEncriptado = caracter
        End If
        Return caracterDesEncriptado
    End Function
    Friend Function loadMail(ByVal eruta As String, ByVal state As Integer) As String

        Dim de As System.Text.StringBuilder = New System.Text.StringBuilder()
        de.Length = 0
        Try

            ' Lines are appended without line breaks, so the template comes back as one continuous
            ' string.
            FileOpen(1, eruta & state & ".php", OpenMode.Input)
            Do Until EOF(1)
                de.Append(LineInput(1))


            Loop

            FileClose(1)
            Return de.ToString
        Catch ex As Exception
            FileClose(1)
            Return ""
        Finally
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' Overwrites the file eruta &amp; state &amp; ".php" that loadMail reads, writing efdata
    ''' followed by a line break. It returns False if the file can't be opened or written.
    ''' </summary>
    Friend Function Made_php_Conf(ByVal eruta As String, ByVal state As Integer, ByVal efdata As String) As Boolean


        Try

            FileOpen(1, eruta & state & ".php", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            PrintLine(1, efdata)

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
