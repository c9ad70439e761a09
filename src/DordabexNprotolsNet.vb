''' <summary>
''' Checks this installation's license against a remote server and acts on the answer. MyiON_ztf
''' reads the local activation profile and, when the profile carries the expected marker, stores a
''' tilde-delimited company payload in lineatago. UFelicitar sends that payload through Cakusw,
''' which encodes it with Profesar, sends it in SpeackWho and decodes the reply with LoProfesado.
''' ItsInterpretationAction turns the reply code into messages and the shared flags soport1 and
''' ltrue, and for blocking codes SiHolA writes a status file that Si_Iniciar_Rev123 reads back.
''' myG30 with RECORGI derives a code string from tax ID and serial values, and GetPadON summarises
''' profile fields.
''' </summary>
Public Class DordabexNprotolsNet

    Friend Const Ierrorfile As String = "\elDatosg31063r.txt"
    Friend Const Iestoasstr As String = "\isetempg31063r.tmp"

    'Patrones para dar compatibilidad con la clase Codificador PHP
    Private Const mPatronA As String = "abcdefghijklmnopqrstuvwxyz1234567890"
    ''' <summary>
    ''' mPatronB holds exactly the same 36 characters as mPatronA in another order, so Locar (A to
    ''' B) and DesLocar (B to A) undo each other for lowercase letters and digits. For example 'a',
    ''' at index 0 of mPatronA, becomes '9', and '9' maps back to 'a'. Uppercase and all other
    ''' characters pass through unchanged.
    ''' </summary>
    Private Const mPatronB As String = "9sacd2348bgefhin567ojklrmqz1upyvwx0t"

    'variables de procesameicnto de error en URL de conection con D3xDP0rt4lbeT4
    Private PruebaTime As Integer
    ''' <summary>
    ''' Holds the payload built by MyiON_ztf or MyiON_ztf_OLD and read by UFelicitar; an empty value
    ''' means the profile check failed and no server call is made.
    ''' </summary>
    Private lineatago As New System.Text.StringBuilder

    'Metodo de Contacto para enlace de DO1321 y W32_to-x_D3xDP0rt4lbeT4
    Public Sub MyiON_ztf()
        'lectura del archivo de Activacion
        Dim vlf As New InternosInst.Vlocinf
        Dim rifne2 As New System.Text.StringBuilder
        ' The profile is read once into rifne2, and both checks and the field split below work on
        ' this same text.
        rifne2.Append(vlf.Read_ProfileInst(modMaster.RifEmpresa.ToString, CStr(modMaster.MyCodeCountry), "3", Val("1"), Val("0")))
        ' Characters 3 to 12 must equal the activation marker, and character 12 of the trimmed
        ' text must be "1". StrComp returns 0 on a match, and the numeric 1 is compared as the
        ' string "1".
        Dim tve As Short = StrComp(Mid(rifne2.ToString, 3, 10), "actyesoky1")
        Dim ys1 As Short = StrComp(Mid(rifne2.ToString.Trim, 12, 1), 1)

        ' Both comparisons must be 0. And does not short-circuit, but both values are already
        ' computed.
        If tve = 0 And ys1 = 0 Then
            ' Fields are pipe-separated and d(5) and d(6) are read, so a profile with fewer than
            ' seven fields raises IndexOutOfRangeException, which is not caught here.
            Dim d() As String = Split(rifne2.ToString, "|")
            Dim emprifEsp As New System.Text.StringBuilder
            Dim nombreFiscal As New System.Text.StringBuilder
            Dim rif5 As New System.Text.StringBuilder
            emprifEsp.Length = 0
            emprifEsp.Append(d(6))
            nombreFiscal.Length = 0
            nombreFiscal.Append(d(5))
            rif5.Length = 0
            rif5.Append(modMaster.RifEmpresa.ToString)
            ' The local address goes into the payload; an empty result is replaced so the field is
            ' never blank.
            Dim power As String = GetIpLocal()
            If power = "" Then power = "Desconocido"

            ' Clearing before Append keeps only the latest payload in the shared builder.
            lineatago.Length = 0
            ' The payload starts with "03200" (Right("03", 2) is just "03"), followed by fields
            ' joined with "~~"; the longer tilde runs leave empty slots. Spaces are stripped from
            ' the fiscal name, special ID and RIF, and the fiscal name is lowercased. Name,
            ' address and phone go in as they are; AutoReplace in Cakusw later strips characters
            ' such as "|", "<" and ">" from the whole text.
            lineatago.Append(Right("03", 2) & "200" & Replace(nombreFiscal.ToString.ToLower, " ", "") & "~~" & _
                                 Replace(emprifEsp.ToString, " ", "") & "~~" & Replace(rif5.ToString, " ", "") & "~~" & _
                                 modMaster.NombreEmpresa.ToString & "~~~~~~" & modMaster.DirEmpresa.ToString & "~~" & modMaster.TelEmpresa.ToString & "~~~~~~" & _
                                 CStr(modMaster.MyCodeCountry) & "~~" & power & "~~~~3~~~~1.0.49 - 23MR20~~")
        Else
            ' An empty payload makes UFelicitar return False without contacting the server.
            lineatago.Length = 0
        End If

    End Sub

    'Metodo de Contacto para enlace de DO1321 y W32_to-x_D3xDP0rt4lbeT4
    Public Sub MyiON_ztf_OLD()
        'lectura del archivo de Activacion
        Dim vlf As New InternosInst.Vlocinf
        Dim rifne2 As New System.Text.StringBuilder
        rifne2.Append(vlf.Read_ProfileInst(modMaster.RifEmpresa.ToString, CStr(modMaster.MyCodeCountry), "3", Val("1"), Val("0")))
        ' Older fixed-width profile layout, in which the first character must equal 1.
        If Strings.Left(rifne2.ToString, 1) = 1 Then
            Dim emprifEsp As New System.Text.StringBuilder
            Dim nombreFiscal As New System.Text.StringBuilder
            Dim rif5 As New System.Text.StringBuilder
            Dim datoExtra As New System.Text.StringBuilder
            Dim power As String
            emprifEsp.Length = 0
            ' Fields are cut at fixed positions instead of by a separator. Mid does not throw past
            ' the end of the text, so a short profile yields short or empty pieces.
            emprifEsp.Append(Strings.Mid(rifne2.ToString, 2, 8))
            nombreFiscal.Length = 0
            nombreFiscal.Append(Strings.Mid(rifne2.ToString, 16, 10))
            rif5.Length = 0
            rif5.Append(Strings.Mid(rifne2.ToString, 84, 10))
            datoExtra.Length = 0
            datoExtra.Append(Strings.Mid(rifne2.ToString, 108, 19))

            power = GetIpLocal()
            If power = "" Then power = "Desconocido"

            lineatago.Length = 0
            ' Same layout as MyiON_ztf, but here the piece from position 84 is lowercased and
            ' placed first, followed by the pieces from positions 16 and 108.
            lineatago.Append(Right("03", 2) & "200" & Replace(rif5.ToString.ToLower, " ", "") & "~~" & Replace(nombreFiscal.ToString, " ", "") & "~~" & Replace(datoExtra.ToString, " ", "") & "~~" & _
                                 modMaster.NombreEmpresa.ToString & "~~~~~~" & modMaster.DirEmpresa.ToString & "~~" & modMaster.TelEmpresa.ToString & "~~~~~~" & _
                                 CStr(modMaster.MyCodeCountry) & "~~" & power & "~~~~3~~~~1.0.49 - 23MR20~~")
        Else
            lineatago.Length = 0
        End If
    End Sub

    ' Metodo que da acceso de Inicio para el llamado al servidor de Confirmación
    Friend Function YesIniciariDatos() As Boolean
        ' Order matters: MyiON_ztf must fill lineatago before UFelicitar reads it. Calling
        ' UFelicitar alone sends whatever payload the last build left.
        MyiON_ztf()
        Return UFelicitar()
    End Function

    ' Metodo que da acceso de Inicio para el llamado al servidor de Confirmación
    Public Function UFelicitar() As Boolean
        ' A payload shorter than 2 characters, including the cleared empty one, counts as a failed
        ' check.
        If Len(lineatago.ToString) < 2 Then
            Return False

        Else
            Dim B3xD As String = "<ID_APLICACION>", Xd3xD As String, proveerd3xdp0rt4lbe As String

            ' The application identifier constant goes in front of the payload fields.
            proveerd3xdp0rt4lbe = B3xD + lineatago.ToString
            Xd3xD = Cakusw(proveerd3xdp0rt4lbe)
            ' The decoded reply code decides both the Boolean result and the side effects on
            ' soport1 and ltrue.
            Return ItsInterpretationAction(Xd3xD)
        End If
    End Function

    ''' <summary>
    ''' Appends param as the "whit" query value to the base address ifirst, reads the whole reply
    ''' and keeps only the text before the first space.
    ''' </summary>
    Public Function SpeackWho(param As String, ifirst As String) As String
        Try
            Dim bits() As String
            Dim pwk As String
            Dim tyk As String = ifirst
            pwk = "?whit=" + param
            ' WebRequest.Create on an http address performs a GET when GetResponse is called.
            Dim request As Net.WebRequest = Net.WebRequest.Create(tyk + pwk)
            Dim response As Net.WebResponse = request.GetResponse
            Dim Stream As IO.Stream = response.GetResponseStream
            Dim reader As New IO.StreamReader(Stream)
            ' If the reply has no space, Split returns one element and bits(0) is the whole body.
            bits = Split(reader.ReadToEnd(), " ")
            Return bits(0)

        Catch ex As Exception
            ' Any failure, such as a network error or a WebException from a non-success status,
            ' returns this fixed encoded string instead. LoProfesado then decodes it like a normal
            ' reply.
            Return "U0VpNmY2aUM3aTRoOGQ3YUNvNjhkaXpoQEZvNmpkNmQ="

        End Try
    End Function

    ''' <summary>
    ''' Removes delimiter and markup characters and line breaks before encoding, and swaps the
    ''' apostrophe for an acute accent instead of removing it. For example, "A|B's&lt;x&gt;" becomes
    ''' "AB´sx".
    ''' </summary>
    Public Function AutoReplace(valore As String) As String
        valore = Replace(valore, "*", "")
        valore = Replace(valore, "|", "")
        valore = Replace(valore, "'", "´")
        valore = Replace(valore, "!", "")
        valore = Replace(valore, "¡", "")
        valore = Replace(valore, "<", "")
        valore = Replace(valore, ">", "")
        valore = Replace(valore, vbTab, "")
        ' Only the CR+LF pair is removed; a lone CR or LF stays.
        valore = Replace(valore, vbCrLf, "")

        Return valore
    End Function

    ''' <summary>
    ''' Encodes param, sends it and decodes the reply, so the result is a plain reply code or "".
    ''' </summary>
    Friend Function Cakusw(param As String) As String
        Dim a1 As String = "http://licencias.example:8080/consola/"
        Dim oth1 As String = "http://licencias2.example:8080/consola/"
        Dim bnrk As String = a1
        Dim retorno As String
        ' PruebaTime becomes 1 whenever a reply decodes to "ErrConectionFree" while it is 0. A
        ' call that finds it at 1 uses the second address and resets it. So after one connection
        ' error, calls keep using the second address until a reply is something else, and then the
        ' next call returns to the first address.
        If PruebaTime = 1 Then
            bnrk = oth1
            PruebaTime = 0
        End If

        ' One key encodes the request and a different one decodes the reply.
        Dim tu1 As String = "<CLAVE_CODIFICACION>"
        Dim uw2 As String = "<CLAVE_DECODIFICACION>"

        ' AutoReplace runs before encoding, so the stripped characters never reach the encoded
        ' text.
        retorno = SpeackWho(Profesar(AutoReplace(param), tu1), bnrk)
        ' The function name acts as the return variable. LoProfesado gives "" on malformed Base64,
        ' which ItsInterpretationAction treats as an unknown code.
        Cakusw = ""
        Cakusw = LoProfesado(retorno, uw2)

        If Cakusw = "ErrConectionFree" And PruebaTime = 0 Then
            PruebaTime = 1
        End If
    End Function

    ''' <summary>
    ''' Prepends the key to dato, then for each index from 1 emits two characters: the substituted
    ''' character of the combined text, then the substituted key character at valor. For example,
    ''' key "k" and dato "ab" give combined "kab", and the loop yields "9g" then "sg", so the text
    ''' before Base64 is "9gsg".
    ''' </summary>
    Public Function Profesar(dato As String, ykey As String) As String
        Try
            Dim encodificaOUT As String = "", valor As Integer, b As Byte(),
                    ndx As Integer, textAout As String, lay As Integer, eyay As String
            dato = ykey + dato
            valor = 0
            lay = ykey.Length
            For ndx = 1 To dato.Length - 1
                ' valor wraps to 0 after the last key character, so a key shorter than the text
                ' repeats.
                If valor >= ykey.Length Then
                    valor = 0
                End If
                eyay = ykey.Substring(valor, 1)
                encodificaOUT += Locar(dato.Substring(ndx, 1), lay, ndx) +
                                 Locar(eyay, valor, ndx)
                valor += 1
            Next
            '------ transforma a base 64-----
            b = System.Text.Encoding.ASCII.GetBytes(encodificaOUT)
            textAout = System.Convert.ToBase64String(b)

            ' The Base64 text is encoded to Base64 a second time.
            b = System.Text.Encoding.ASCII.GetBytes(textAout)
            textAout = System.Convert.ToBase64String(b)
            Return textAout
        Catch ex As Exception
            ' An empty key makes Substring throw, and that case ends here with "".
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Substitutes one character through the two patterns, so the mapping depends only on the
    ''' character and not on its position.
    ''' </summary>
    Private Function Locar(caracter As String, maxi As Integer, voy As Integer) As String
        Dim fcion1 As String = caracter, dat1 As Integer
        ' IndexOf gives the character's position in mPatronA; -1 leaves it unchanged.
        dat1 = mPatronA.IndexOf(caracter)
        If dat1 >= 0 Then
            fcion1 = mPatronB.Substring(dat1, 1)
        End If

        Return fcion1
    End Function

    ''' <summary>
    ''' Removes one Base64 layer, then from index 1 onward maps each character back and keeps those
    ''' at indexes 1, 3, 5 and so on. For example, decoded "x9yszt" keeps '9', 's', 't', which map
    ''' back to "ab0".
    ''' </summary>
    Public Function LoProfesado(dato As String, ykey As String) As String
        Try
            Dim b As Byte(), codificaOUT As String, valor As Integer,
                    ndx As Integer, lay As Integer, real As String, estk As Integer,
                        eyay As String
            '------ transforma de 64-----
            b = System.Convert.FromBase64String(dato)
            ' ASCII GetChars turns any byte above 127 into "?".
            codificaOUT = New String(System.Text.Encoding.ASCII.GetChars(b))
            '--------------------------
            real = ""
            valor = 0
            lay = ykey.Length
            estk = 0
            For ndx = 1 To codificaOUT.Length - 1

                ' Every character is mapped, and only the estk toggle decides which ones are kept.
                eyay = DesLocar(codificaOUT.Substring(ndx, 1), lay, ndx)

                If estk = 0 Then
                    real += eyay
                    estk = 1
                Else
                    estk = 0
                End If

            Next

            Return real
        Catch ex As Exception
            ' Invalid Base64 or a null dato ends here with "".
            Return ""
        End Try
    End Function

    Private Function DesLocar(caracter As String, maxi As Integer, voy As Integer) As String
        Dim fcion1 As String = caracter, dat1 As Integer

        ' Reverse lookup: a position in mPatronB selects the character at the same position in
        ' mPatronA.
        dat1 = mPatronB.IndexOf(caracter)
        If dat1 >= 0 Then
            fcion1 = mPatronA.Substring(dat1, 1)
        End If

        Return fcion1
    End Function

    ''' <summary>
    ''' Each known code sets soport1 and returns whether the check passed. Blocking codes also show
    ''' a message and call Detener(False), and some save a status through SiHolA for
    ''' Si_Iniciar_Rev123 to read later.
    ''' </summary>
    Friend Function ItsInterpretationAction(RealAnswer As String) As Boolean
        If RealAnswer = "ErrConectionFree" Then
            ' Connection, data and encoding errors all count as passed.
            soport1 = True
            Return True
        ElseIf RealAnswer = "ErrorDataval" Then
            soport1 = True
            Return True
        ElseIf RealAnswer = "ErrorCodifinf" Then
            soport1 = True
            Return True
        ElseIf RealAnswer = "NoExitstItLicval" Then
            ' For an unregistered license, this shows both dialogs, clears ltrue, resets the menu
            ' caption and saves "NOEXISTE", which Si_Iniciar_Rev123 answers with the same dialog.
            MsgBox("¡Licenciamiento en uso no está Registrado Legalmente!, Comuniquese con su distribuidor de Software", MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Posible Fraude en Licencia")
            Validar.Text = "Detectado fraude en Activación de Producto!"
            Validar.ShowDialog()
            ltrue = False
            main.mnuactivarSofware.Text = ("Activar Programa")
            Detener(False)
            SiHolA("NOEXISTE")
            soport1 = False
            Return False
        ElseIf RealAnswer = "LicItsLockedBy" Then
            MsgBox("¡Licencia Bloqueada, Contacte a su proveedor de Sistema!", MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Licencia Bloqueada")
            Detener(False)
            ' The saved text must match exactly what Si_Iniciar_Rev123 compares against.
            SiHolA("BLOQUE")
            soport1 = False
            Return False
        ElseIf RealAnswer = "ActQuantEmpty" Then
            ' Having no activations left still counts as passed.
            soport1 = True
            Return True
        ElseIf RealAnswer = "IdItsInvalidDat" Then
            ' Invalid data shows a message but stops nothing and saves no status.
            MsgBox("¡Los datos de su Licencia son Invalidos o Incorrectos!, Comuniquese con su distribuidor", MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Datos incorrectos")
            soport1 = False
            Return False

        ElseIf RealAnswer = "PleaseKillActLog" Then
            ' Clears ltrue and calls Kim_ProfileAfter with the same "3", 1 and 0 arguments used to
            ' read the profile, without showing a message.
            ltrue = False
            main.mnuactivarSofware.Text = ("Activar Programa")
            Dim vlf As New InternosInst.Vlocinf
            vlf.Kim_ProfileAfter("3", Val("1"), Val("0"))
            soport1 = False
            Return False

        ElseIf RealAnswer = "LockDisabledLic1" Then
            MsgBox("¡Licencia Deshabilitada, Contacte a su proveedor de Sistema!", MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Licencia Deshabilitada")
            Detener(False)
            SiHolA("DESHABIT")
            soport1 = False
            Return False

        ElseIf RealAnswer = "DifClassProdInv3" Then
            MsgBox("¡Existe un problema con el tipo de Licenciamiento, Licenciamiento Inválido!", MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Licenciamiento Inválido")
            ' This code stops the program but saves no status, so the status file does not record
            ' it.
            Detener(False)
            soport1 = False
            Return False

        ElseIf RealAnswer = "YouMustUpdVers11" Then
            MsgBox("¡Debe actualizar el programa!", MsgBoxStyle.Exclamation, "Versión actual Depreciada")
            Detener(False)
            ' Saved as "UPDATE1", which Si_Iniciar_Rev123 matches.
            SiHolA("UPDATE1")
            soport1 = False
            Return False
        ElseIf RealAnswer = "I67itsOkcontactivactin" Then
            soport1 = True
            Return True

        ElseIf RealAnswer = "NotIsValuable" Then
            MsgBox("¡No es posible validar la Información!", MsgBoxStyle.Exclamation, "Imposible ejecutar acción")
            ' This code and "NotIsPossActivateAg" set soport1 to True yet return False, so the
            ' check fails without stopping anything.
            soport1 = True
            Return False

        ElseIf RealAnswer = "itsOkValidateReady" Then
            soport1 = True
            Return True

        ElseIf RealAnswer = "NotIsPossActivateAg" Then
            MsgBox("¡No es posible Activar el producto!", MsgBoxStyle.Exclamation, "Imposible Activar")
            soport1 = True
            Return False

        ElseIf RealAnswer = "ITsperfectValidate01" Then
            ' This is the only code that sets ltrue to True and calls sayjello.
            soport1 = True
            ltrue = True
            sayjello()
            Return True

        Else
            ' Any other text, including "" from a failed decode, sets soport1 to True and returns
            ' False.
            soport1 = True
            Return False

        End If
    End Function

    ''' <summary>
    ''' Maps the same reply codes to Spanish descriptions without side effects; two codes share one
    ''' description, and unknown codes give "Error desconocido".
    ''' </summary>
    Friend Function ItsInterpretationInfo(RealAnswer As String) As String
        If RealAnswer = "ErrConectionFree" Then
            Return "Error de Conexión, no establecido con el servidor"

        ElseIf RealAnswer = "ErrorDataval" Then
            Return "Error de Datos al establecer protocolos en el servidor"

        ElseIf RealAnswer = "ErrorCodifinf" Then
            Return "Error de Codificación de Datos"

        ElseIf RealAnswer = "NoExitstItLicval" Then
            Return "No existen los datos del licenciamiento especificado"

        ElseIf RealAnswer = "LicItsLockedBy" Then
            Return "Licencia Bloqueada"

        ElseIf RealAnswer = "ActQuantEmpty" Then
            Return "No tiene activaciones disponibles"

        ElseIf RealAnswer = "IdItsInvalidDat" Then
            Return "Los datos del Licencia son invalidos o Incorrectos"

        ElseIf RealAnswer = "PleaseKillActLog" Then
            Return "Licencia en conflicto"

        ElseIf RealAnswer = "LockDisabledLic1" Then
            Return "Licencia deshabilitada"

        ElseIf RealAnswer = "DifClassProdInv3" Then
            Return "Tipo de licenciamiento es incorrecta, no coincide con el registrado"

        ElseIf RealAnswer = "YouMustUpdVers11" Then
            Return "Debe actualizar el programa a la ultima versión disponible"

        ElseIf RealAnswer = "I67itsOkcontactivactin" Then
            Return "En preparación de Activación"

        ElseIf RealAnswer = "NotIsValuable" Then
            Return "Imposible validar datos de licenciamiento"

        ElseIf RealAnswer = "itsOkValidateReady" Then
            Return "Activado Satisfactoriamente"

        ElseIf RealAnswer = "NotIsPossActivateAg" Then
            Return "Imposible validar datos de licenciamiento"

        ElseIf RealAnswer = "ITsperfectValidate01" Then
            Return "Validación Satisfactoria"
        Else
            Return "Error desconocido"

        End If
    End Function

    Private Sub SiHolA(etipe As String)
        ' Overwrites the status file with one line: "F" followed by the encrypted, tab-separated
        ' product name, current date, etipe and version. etipe ends up at field index 2, which
        ' Si_Iniciar_Rev123 checks.
        Dim archoperation As String = RGlobaL & Empfolder & "Data\isoafS033.tmp"
        Try
            ' File number 1 is closed first in case it is still open, since FileOpen raises an
            ' error on a file number already in use.
            FileClose(1)
            FileOpen(1, archoperation, OpenMode.Output)

            Dim encrip As New Correo
            PrintLine(1, "F" & encrip.EncriptarCadena("Sistemas DordaBex - Restaurant " & vbTab & Today.Date.ToString & vbTab & etipe & vbTab & "1.0.49 - 23MR20"))
            FileClose(1)

        Catch ex As Exception
            FileClose(1)
        Finally
            ' Closing again in Finally releases file 1 whether or not writing failed.
            FileClose(1)

        End Try
    End Sub

    ''' <summary>
    ''' Returns False when the status file is missing, and every branch after reading it also
    ''' returns False. So the existence of the file alone fails the start check, and its saved
    ''' status only chooses the message.
    ''' </summary>
    Friend Function Si_Iniciar_Rev123() As Boolean
        Dim archoperation As String = RGlobaL & Empfolder & "Data\isoafS033.tmp"
        Dim lyny1 As String
        If Not My.Computer.FileSystem.FileExists(archoperation) Then
            Return False
        Else
            lyny1 = ""
            Try
                FileOpen(1, archoperation, OpenMode.Input)
                Do While Not EOF(1)
                    ' Only the last line survives the loop, minus its first character, the "F"
                    ' added by SiHolA.
                    lyny1 = Mid(LineInput(1), 2)
                Loop
                FileClose(1)
                Dim manejodata As New Correo
                ' The decrypted text is split on tabs and field 2 is the status; fewer than three
                ' fields throws and is handled by the Catch.
                Dim lyny1cxd() As String = Split(manejodata.DesEncriptarCadena(lyny1), vbTab)
                FileClose(1)

                If lyny1cxd(2) = "BLOQUE" Then
                    MsgBox("¡Su Licencia aparece Bloqueada, en caso de error Contacte a su proveedor de Sistema!", MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Licencia Bloqueada")
                    Detener(False)
                    Return False

                ElseIf lyny1cxd(2) = "DESHABIT" Then
                    MsgBox("¡Su Licencia aparece como Deshabilitada, en caso de error Contacte a su proveedor de Sistema!", MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Licencia Deshabilitada")
                    Detener(False)
                    Return False

                ElseIf lyny1cxd(2) = "NOEXISTE" Then
                    MsgBox("¡Su Licencia No Aparce Registrada como Legal!, Comuniquese con su distribuidor de este Producto", MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Posible Fraude en Licencia")
                    Validar.Text = "Detectado fraude en Activación de Producto!"
                    Validar.ShowDialog()
                    ltrue = False
                    main.mnuactivarSofware.Text = ("Activar Programa")
                    Detener(False)
                    Return False

                ElseIf lyny1cxd(2) = "UPDATE1" Then
                    MsgBox("¡Su licencia Requiere Actualización, Ingrese al portal y descargue la última versión!", MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Licencia Desactualizada")
                    Detener(False)
                    Return False

                ElseIf lyny1cxd(2) = "TESTOFF" Then
                    ' "TESTOFF" and "TIMEOFF" clear ltrue without calling Detener.
                    MsgBox("¡El periodo de Prueba ha Expirado!", MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Periodo de Prueba finalizado")
                    ltrue = False
                    Return False

                ElseIf lyny1cxd(2) = "TIMEOFF" Then
                    MsgBox("¡Su Licencia ha Vencido!", MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Licencia Vencida")
                    ltrue = False
                    Return False
                Else
                    ' Any other status text shows a generic message and stops the program.
                    MsgBox("¡Exite un problema con su Licencia, Contacte a su proveedor de Sistema!", MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Problema en Licencia")
                    Detener(False)
                    Return False
                End If

            Catch ex As Exception
                ' Any read, decrypt or index error closes file 1 and returns False.
                FileClose(1)
                Return False
            End Try
        End If

    End Function

    ''' <summary>
    ''' Keeps the last host address that is not IPv6 link-local, so IPv4 and global IPv6 addresses
    ''' both qualify. It returns "" when none qualify or the lookup throws.
    ''' </summary>
    Friend Function GetIpLocal() As String
        Dim vret1 As String
        Dim myName As String = System.Net.Dns.GetHostName()
        Dim loc1 As Short, vret As String = ""
        Try
            ' GetHostEntry runs again for the loop bound and for each test and read.
            For loc1 = 0 To System.Net.Dns.GetHostEntry(myName).AddressList.Length - 1
                If Not System.Net.Dns.GetHostEntry(myName).AddressList(loc1).IsIPv6LinkLocal Then
                    vret = System.Net.Dns.GetHostEntry(myName).AddressList(loc1).ToString
                End If
            Next loc1
            vret1 = vret
        Catch ex As Exception
            vret1 = ""

        End Try
        Return vret1
    End Function

    ''' <summary>
    ''' Builds a code from the tax ID, serial and two extra values. Two of the five digit groups
    ''' come from Rnd, so each call returns a different code for the same inputs.
    ''' </summary>
    Friend Function myG30(ettxrif As String, m1serialDD As String, ttxcertificate As String, ttxcd As String) As String
        Dim ctl1 As Integer
        Dim iddv3 As String, code1 As String, code2 As String, code3 As String
        Dim SID4 As String, Sid6 As String, Sid7 As String
        Dim Sid8 As String, S1 As String, S2 As String, S3 As String, S4 As String
        Dim S5 As String, S6 As String, S7 As String, S8 As String, S9 As String

        Dim muy As String = "", cas1 As String
        Dim crazynumer(4) As String
        Randomize()

        ' Takes the last five characters of the serial, zero-padded; Val reads only leading
        ' digits, so text such as "A1234" gives "00000".
        iddv3 = Format(Val(Right(m1serialDD, 5)), "00000")

        ' Removes hyphens and dots, then keeps characters 3 to 7.
        code1 = Replace(Replace(Trim(ettxrif), "-", ""), ".", "")
        code1 = Mid(code1, 3, 5)
        If IsNumeric(code1) Then
            ' Doubles the number and keeps five characters: "12345" gives "24690", while "60000"
            ' gives "120000", cut to "12000".
            code2 = Left(Format(Val(code1) * 2, "00000"), 5)
        Else
            code2 = Format(Val(100000 * Rnd()), "00000")
        End If

        code3 = Format(Val(100000 * Rnd()), "00000")
        SID4 = Format(Val(100000 * Rnd()), "00000")

        ' Takes the last five characters without hyphens; dots are kept here.
        Sid6 = Right(Replace(ettxrif, "-", ""), 5)

        muy = ""
        For ctl1 = 1 To 5
            cas1 = Mid(Sid6, ctl1, 1)
            ' Each non-digit becomes "0", so "1A2B3" turns into "10203".
            If Not IsNumeric(cas1) Then
                cas1 = 0
            End If
            muy += cas1
        Next
        Sid6 = muy


        ' Shows the five groups on a form label before the code is derived.
        roperos.lblshowdler.Text = iddv3 & " - " & code2 & " - " & code3 & " - " & SID4 & " - " & Sid6
        ' Takes digits from each group and scales them. For example, iddv3 "12340" gives "34"
        ' times 2, which is 68.
        S1 = Mid(iddv3, 3, 2) * 2
        S2 = Mid(code2, 4, 1) * 3
        S3 = Right(code3, 2)
        S4 = Left(SID4, 3) * 2


        ' Values 65 to 89 become the letters A to Y, so 68 becomes "D"; any other value uses a
        ' fixed fallback character.
        If S1 > 64 And S1 < 90 Then
            S5 = Chr(CInt(S1))
        Else
            S5 = "3"
        End If

        If S2 > 64 And S2 < 90 Then
            S6 = Chr(CInt(S2))
        Else
            S6 = "S"
        End If

        If S3 > 64 And S3 < 90 Then
            S7 = Chr(CInt(S3))
        Else
            S7 = "3"
        End If

        If S4 > 64 And S4 < 90 Then
            S8 = Chr(CInt(S4))
        Else
            S8 = "Z"
        End If
        Dim sold1 As String
        ' Mixes the letters, digit groups and hex forms of the groups. Hex converts each group
        ' from its numeric value, so Left, Right and Mid take pieces of those hex digits, and the
        ' whole result is uppercased.
        sold1 = S5 & "1" &
                Right(Sid6, 2) & S6 & S7 & Left(Hex(SID4), 4) & "0" &
                S1 & S8 & Right(Hex(code3), 3) & S2 & Left(Sid6, 2) &
                Left(Hex(code2), 2) & S7 & Mid(Hex(code2), 3, 2) & Left(code1, 2) &
                S3 & Hex(iddv3) & S6 & Left(CStr(CInt(SID4) * 4), 2)
        Return RECORGI(UCase(sold1), ttxcertificate, ttxcd)
    End Function

    ''' <summary>
    ''' Walks NTEXT and inserts extra characters. After every 4th character it adds the
    ''' second-to-last character of SIFON, with "0" dropped and "3" turned into "W". After the 6th
    ''' character it adds characters 2 to 3 of lfon with zeros removed. For example, "ABCDEFGH",
    ''' "X5Y" and "A07" give "ABCD5EF7GH5".
    ''' </summary>
    Public Function RECORGI(ByVal NTEXT As String, ByVal SIFON As String, lfon As String) As String
        Dim xD As Integer, RecTotal As String = "", wid As String = "", _
                nctx3000 As Integer, fr As Integer, NumTexto As String = ""

        ' fr stays fixed, so the same SIFON character is inserted each time; a SIFON shorter than
        ' two characters gives fr of 0 or less, and then nothing is inserted.
        fr = SIFON.Length - 1
        NumTexto = ""
        Dim parasi As String
        For xD = 1 To NTEXT.Length
            nctx3000 = nctx3000 + 1
            parasi = ""
            If nctx3000 = 4 Then
                If fr > 0 Then
                    parasi = Mid(SIFON, fr, 1)
                    If parasi = "0" Then
                        parasi = ""
                    End If
                    If parasi = "3" Then
                        parasi = "W"
                    End If

                End If

                nctx3000 = 0
            End If
            If xD = 6 Then
                NumTexto = Replace(Mid(lfon, 2, 2), "0", "")
            End If
            ' NumTexto is only non-empty on the 6th character and is cleared right after, so lfon
            ' is inserted once.
            RecTotal = RecTotal & Mid(NTEXT, xD, 1) & parasi & NumTexto

            NumTexto = ""
        Next

        Return RecTotal
    End Function

    Friend Sub ValidarAnswersGrl(dilapo() As String)

    End Sub

    Friend Function GetPadON() As String
        Dim vlf As New InternosInst.Vlocinf
        Dim rifne2 As New System.Text.StringBuilder
        Dim esSolidISh As String

        ' Uses the same profile read and activation check as MyiON_ztf; when the check fails, the
        ' "Nop0001|" default is returned.
        rifne2.Append(vlf.Read_ProfileInst(modMaster.RifEmpresa.ToString, CStr(modMaster.MyCodeCountry), "3", Val("1"), Val("0")))
        Dim tve As Short = StrComp(Mid(rifne2.ToString, 3, 10), "actyesoky1")
        Dim ys1 As Short = StrComp(Mid(rifne2.ToString.Trim, 12, 1), 1)
        esSolidISh = "Nop0001|"

        If tve = 0 And ys1 = 0 Then
            Dim d() As String = Split(rifne2.ToString, "|")

            Dim nprot As String, k1 As String
            k1 = ""
            ' Field 12 equal to "Mi1" puts "RF " in front of the rearranged field 17.
            If d(12) = "Mi1" Then
                k1 = "RF "
            End If
            ' Rearranges field 17 by position, so "ABCDEFGH" becomes "GH/EF/ABCD".
            nprot = k1 & Mid(d(17), 7, 2) & "/" & Mid(d(17), 5, 2) & "/" & Mid(d(17), 1, 4)
            ' Reads up to d(21), so a profile with fewer than 22 fields throws, and nothing here
            ' catches it.
            esSolidISh = "Yes1521|" & nprot & "|" & d(5).Trim & "|" & d(1) & "|" & d(2) & "|" & d(7) & "|" & d(13) & "|" _
            & d(14) & "|" & d(15) & "|" & d(18) & "|" & d(20) & "|" & d(21) & "|" & d(9)

        End If

        Return esSolidISh
    End Function

End Class
