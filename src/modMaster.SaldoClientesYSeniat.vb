' Shared helpers for the point-of-sale program: loading images into memory, a payment-lock check
' at start-up, text and date normalisation, adjusting a customer's balance in the MySQL `clientes`
' table, sending order notifications, exporting grids to text files, and two web look-ups (a
' remote product-version list and the tax authority's taxpayer name). The database helpers rely on
' module state set up elsewhere (`CoN`, `myCommand`, `myAdapter`, `myData`, `ConectaLe`,
' `CrearVarios`, `CN_Close`), so each call opens and then closes the shared connection itself.
' `Acobro` and `ExportarReporteS` both use VB file number 1, so they must not run at the same
' time.
Imports System.Net
Imports TfhkaNet.IF.VE
Imports TfhkaNet.IF
Imports System.IO
Imports System.Text
Imports MySql.Data
Imports System.Data
Imports System.Xml

Imports JalvaFen.Zen
Imports iTextSharp.text.pdf
Imports iTextSharp.text

Partial Module modMaster

    ''' <summary>
    ''' Builds the path by plain concatenation, so `rutaca` must end with a separator and `eformat`
    ''' must include the dot, e.g. "C:\img\" &amp; "123" &amp; ".jpg". The result is Nothing when
    ''' the file is missing or anything fails.
    ''' </summary>
    Public Function Returnimage(ByVal icode As String, ByVal rutaca As String, ByVal eformat As String) As System.Drawing.Image

        Try
            If My.Computer.FileSystem.FileExists(rutaca & icode & eformat) Then
                ' The file is copied into memory and closed at once, so the image file is not kept
                ' locked. `Image.FromStream` needs its stream for the image's lifetime, which is
                ' why `mem` is left open.
                Dim wraps As System.IO.FileStream = New System.IO.FileStream((rutaca & icode & eformat), IO.FileMode.Open, System.IO.FileAccess.Read)
                Dim mem As New System.IO.MemoryStream()
                Try
                    wraps.CopyTo(mem)
                Finally
                    wraps.Close()
                    wraps.Dispose()
                End Try
                ' `CopyTo` leaves the memory stream at its end, so it is rewound before decoding.
                mem.Position = 0
                Dim pale As System.Drawing.Image = System.Drawing.Image.FromStream(mem)

                Return pale
            Else
                Return Nothing
            End If

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Payment lock. It reads the encrypted `.co1` file, and if its due date has arrived it hides
    ''' the sales, cash, search and reports menus until the right unlock key is typed. If the file
    ''' is absent, `FileOpen` throws and the catch leaves everything unlocked.
    ''' </summary>
    Friend Sub Acobro()

        Dim foNom As String = RGlobaL & Empfolder & "Ventas\" & 10106 & ".co1"
        Try

            FileOpen(1, foNom, OpenMode.Input)
            Dim wody As Correo = New Correo

            Dim CLine As String = ""

            Dim eck(4) As String
            ' Each line is decrypted with `Correo.DesEncriptarCadena`, but only the last line read
            ' is kept for use.
            While Not EOF(1)

                CLine = wody.DesEncriptarCadena(LineInput(1))

            End While

            ' The fields are tab-separated: 0 is the due date, 1 is the unlock key, and 2 is the
            ' contact text shown to the user.
            eck = Split(CLine, vbTab)

            FileClose(1)

            ' `eformatTime` returns a string, which is converted here to a Date under the current
            ' culture.
            Dim eDate As Date = eformatTime(eck(0))
            Dim ug As Date = Today

            ' The lock applies on the due date itself as well as after it, e.g. due today →
            ' locked.
            If eDate <= ug.Date Then

                main.mnuventas.Visible = False
                main.mnucaja.Visible = False
                main.mnubuscarT.Visible = False
                main.mnureportes.Visible = False
                MsgBox("¡Su programa ha sido bloqueado por falta de pago!" & vbNewLine & "Comuniquese con: " & vbNewLine & eck(2), MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, "Licencia Bloqueda por pago")

                Dim PASsWor As String = InputBox("¡Introduzca su clave de desbloqueo!", "Programa Bloqueado por falta de pago")

                ' The key comparison ignores case, so "abc1" matches "ABC1".
                If PASsWor.ToUpper = eck(1).ToUpper Then

                    ' Restores the four menus hidden above and deletes the `.co1` file, so later
                    ' start-ups skip the check.
                    main.mnuventas.Visible = True
                    main.mnucaja.Visible = True
                    main.mnubuscarT.Visible = True
                    main.mnureportes.Visible = True
                    MsgBox("¡Programa desbloqueado satisfactoriamente!", MsgBoxStyle.Information + MsgBoxStyle.SystemModal, "Programa Desbloqueado")
                    '<<<<<<<<<<<<<<<<<<<<<<ELIMINA EL ARCHIVO CO1>>>>>>>>>>>>>>>>>>>>

                    My.Computer.FileSystem.DeleteFile(foNom)

                Else

                    ' With a wrong key the menus stay hidden, and the fiscal printer ports named
                    ' by `ImpFact` are closed through `fiscales`.
                    MsgBox("¡Comuniquese con " & eck(2) & "!", MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, "Bloqueado por falta de pago")

                    Dim alFlow As New fiscales
                    alFlow.Set_CerrarPuertos(ImpFact.ToString)

                End If

            End If

        Catch ex As Exception
            FileClose(1)
        Finally
            ' File number 1 is closed on both paths, so a later `FileOpen(1, …)` elsewhere does
            ' not collide with it.
            FileClose(1)
        End Try

    End Sub

    ''' <summary>
    ''' Upper-cases first, so only capital accented letters need mapping. Quotes, the acute accent
    ''' and ¬ become spaces, and ª/º become dots. Example: "José d'Ña" → "JOSE D NA".
    ''' </summary>
    Friend Function Reemp(ByVal CaracterStr As String) As String

        CaracterStr = UCase(CaracterStr)

        Dim eCh1 As String = Replace(CaracterStr, "Ñ", "N")

        eCh1 = Replace(eCh1, "Û", "U")
        eCh1 = Replace(eCh1, "Á", "A")
        eCh1 = Replace(eCh1, "É", "E")
        eCh1 = Replace(eCh1, "Í", "I")
        eCh1 = Replace(eCh1, "Ó", "O")
        eCh1 = Replace(eCh1, "Ú", "U")
        eCh1 = Replace(eCh1, "´", " ")
        eCh1 = Replace(eCh1, "ª", ".")
        eCh1 = Replace(eCh1, "º", ".")
        eCh1 = Replace(eCh1, "¬", " ")
        eCh1 = Replace(eCh1, "'", " ")
        eCh1 = Replace(eCh1, Chr(34), " ")

        Return eCh1

    End Function

    ''' <summary>
    ''' Normalises a date string. When `CDate` accepts it, the string is returned, re-rendered by
    ''' `CDate` if the day or month has one digit. When `CDate` rejects it, the first two fields are
    ''' swapped, e.g. "12/25/2020" on a day-first system → "25/12/2020".
    ''' </summary>
    Friend Function eformatTime(ByVal chip As String) As String
        Dim d As Date

        Try

            d = CDate(chip)

            ' Assigning the Date back to the String re-formats it in the current culture's short
            ' date, which pads the single-digit parts where that format uses two digits.
            If CStr(d.Day).Length = 1 Or CStr(d.Month).Length = 1 Then chip = CDate(chip)

            If Left(chip, 2) = d.Month And Mid(chip, 4, 2) = d.Day Then
                Return chip
            End If

            d = CDate("30/12/2011")

            Return chip
        Catch ex As Exception
            Dim ch As String
            ch = Mid(chip, 4, 2) & "/" & Left(chip, 2) & "/" & Mid(chip, 7, 4)

            Return ch

        End Try
    End Function

    ''' <summary>
    ''' Adds `por_monto` to, or subtracts it from, the `ciafavor` balance of one customer, then
    ''' writes the new value back. It returns True only when the update succeeds. An empty key, a
    ''' failed connection, a missing customer or an exception all yield False.
    ''' </summary>
    Friend Function Saldo_Clientes(ByVal bfind As String, ByVal por_monto As Double, ByVal chr1 As Char, Optional ByVal GI As Short = 0) As Boolean

        If bfind = "" Then Return False

        Dim co2 As Double
        Dim filtro As String
        ' The RIF key has its hyphens removed here, and the SQL also strips hyphens and dots from
        ' the stored `crif`. So "J-1234-5" matches a stored "J.1234-5".
        Dim bfindRif As String = MySqlClient.MySqlHelper.EscapeString(If(Replace(bfind, "-", ""), ""))
        Dim bfindId As String = MySqlClient.MySqlHelper.EscapeString(bfind)
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Function

        myData = New DataTable

        myCommand.Connection = CoN

        ' `GI` = 0 looks the customer up by RIF. Any other value reads by `cid`, but the update
        ' below switches to `cid` only when `GI` = 1.
        If GI = 0 Then

            myCommand.CommandText = "select ciafavor FROM clientes where replace(replace(crif,'-',''),'.','') ='" & bfindRif & "';"

        Else
            myCommand.CommandText = "select ciafavor FROM clientes where cid ='" & bfindId & "';"

        End If

        myAdapter.SelectCommand = myCommand

        Try

            myAdapter.Fill(myData)

            If myData.Rows.Count = 0 Then
                CN_Close(CoN)
                Return False

            Else
                ' A non-numeric or empty balance counts as 0. A numeric one has its decimal
                ' separator adapted by `Reemplazardecimales` before the implicit conversion to
                ' Double.
                If IsNumeric(myData.Rows(0).Item("ciafavor").ToString) = True Then

                    co2 = Reemplazardecimales(myData.Rows(0).Item("ciafavor").ToString)

                Else
                    co2 = 0

                End If

            End If

            ' The connection is closed before `CrearVarios` runs the update, since that helper
            ' manages its own connection.
            CN_Close(CoN)

            ' Only "+" adds. Any other character subtracts, e.g. 100.5 with "-" and 20 → 80.5.
            If chr1 = "+" Then
                co2 = co2 + por_monto

            Else
                co2 = co2 - por_monto

            End If

            filtro = "replace(replace(crif,'-',''),'.','') ='" & bfindRif & "';"

            If GI = 1 Then
                filtro = "cid ='" & bfindId & "';"

            End If

            ' The Double is turned into text and any comma is swapped for a dot, so the SQL
            ' literal always uses a dot, e.g. 80,5 → 80.5.
            If CrearVarios("Update clientes Set ciafavor = " & Replace(co2, ",", ".") & " where " & filtro) Then

                Return True

            Else
                Return False

            End If

        Catch ex As Exception
            CN_Close(CoN)

        Finally
            CN_Close(CoN)
        End Try

    End Function

    ''' <summary>
    ''' Returns the character code of the decimal separator chosen by `eDec`: 46 is "." and 44 is
    ''' ",".
    ''' </summary>
    Friend Function Cambiadecimales(ByVal di1 As String) As Short

        If eDec = True Then
            Cambiadecimales = 46

        Else
            Cambiadecimales = 44

        End If

    End Function

    ''' <summary>
    ''' Rewrites a numeric string to the separator `eDec` selects. When it is True, "12,5" → "12.5";
    ''' otherwise "12.5" → "12,5".
    ''' </summary>
    Friend Function Reemplazardecimales(ByVal montolon As String) As String

        If eDec = True Then
            Reemplazardecimales = Replace(montolon, ",", ".")

        Else
            Reemplazardecimales = Replace(montolon, ".", ",")

        End If

    End Function
    ''' <summary>
    ''' Compares the string's field order with the system's date order. If `chip` parses and reads
    ''' month-first, a probe of "12/28/2011" decides: it parses only on month-first systems (True)
    ''' and fails on day-first ones (False). Otherwise the probe "30/12/2011" returns False on
    ''' day-first systems and throws into the catch (True) on month-first ones. Unparseable input is
    ''' True.
    ''' </summary>
    Friend Function EF_fechas(ByVal chip As String) As Boolean '///////devuelve falso si esta todo bien

        Dim d As Date

        Try

            d = CDate(chip)

            If Left(chip, 2) = d.Month And Mid(chip, 4, 2) = d.Day Then

                Try

                    d = CDate("12/28/2011")

                Catch ex As Exception
                    Return False

                End Try

                Return True
            Else

                d = CDate("30/12/2011")

                Return False

            End If

        Catch ex As Exception
            Dim ch As String
            ch = Mid(chip, 4, 2) & "/" & Left(chip, 2) & "/" & Mid(chip, 7, 4)

            Return True

        End Try
    End Function

    ''' <summary>
    ''' Scrolls a `DataGridView` to its last row by making that row's first cell current, then
    ''' clears the selection so no row stays highlighted. Errors are ignored, such as a non-grid
    ''' argument or a hidden first column.
    ''' </summary>
    Friend Sub Grid_Autoscrolling(ByVal dataPull As Object)
        'dataPull es el nombre del grid con el que trabajamos

        Try
            Dim grid As DataGridView = dataPull

            If grid.RowCount = 0 Then Exit Sub

            grid.ClearSelection()

            grid.CurrentCell = grid.Rows(grid.Rows.Count - 1).Cells(0)
            grid.ClearSelection()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Inserts one row into `Notificaciones` stamped with today's date and the time text cut to 10
    ''' characters. `ndes` starts at 0 and `ncmd` empty. Nothing values become "", and every text is
    ''' escaped for MySQL.
    ''' </summary>
    Friend Function CrearNoti(ByVal nMesa1 As String, ByVal nCuenta1 As String, ByVal norden1 As String, ByVal detallas As String, ByVal desda As String, ByVal nequipo As String) As Boolean

        ' Single quotes are removed from the detail text before it is escaped, unlike the other
        ' fields.
        Dim fff As String = "INSERT INTO Notificaciones(nfechaa, ntime, nmesa, ncuenta, norden, nchisme, notros, nfrom, ndes, ncmd) " &
                "values('" & Today.Date & "','" & Microsoft.VisualBasic.Left(TimeOfDay, 10) & "', '" & MySqlClient.MySqlHelper.EscapeString(If(nMesa1, "")) & "', '" &
                MySqlClient.MySqlHelper.EscapeString(If(nCuenta1, "")) & "', '" & MySqlClient.MySqlHelper.EscapeString(If(norden1, "")) & "', '" &
                MySqlClient.MySqlHelper.EscapeString(If(Replace(detallas, "'", ""), "")) & "', '" & MySqlClient.MySqlHelper.EscapeString(If(desda, "")) & "', '" &
                MySqlClient.MySqlHelper.EscapeString(If(nequipo, "")) & "',0,'')"

        If CrearVarios(fff) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Builds the text of one order from the account grid `ventas.dbcuenta` and sends it as a
    ''' notification through `CrearNoti`, returning its success.
    ''' </summary>
    Friend Function PrepareCMD_ONLIne(ByVal n_orden As String, ByVal eNUMER1 As Short)
        Dim CteStr As New StringFormat

        CteStr.Alignment = StringAlignment.Far

        Dim cambiacta As New System.Text.StringBuilder

        Dim W_M3 As Boolean
        Dim MoNstr As String
        Dim FilaT As Short

        For FilaT = 0 To ventas.dbcuenta.RowCount - 1
            ' A row belongs to order `eNUMER1` when column 10 equals that number. Rows with 0 in
            ' column 10 or "i" in column 11 are skipped. Each line reads "qty X (col1) col2", e.g.
            ' "2 X (15) SOUP".
            If Val(ventas.dbcuenta.Item(10, FilaT).Value) > 0 And CStr(ventas.dbcuenta.Item(11, FilaT).Value) <> "i" Then

                If Val(ventas.dbcuenta.Item(10, FilaT).Value) = eNUMER1 Then
                    cambiacta.Append(ventas.dbcuenta.Item(0, FilaT).Value _
                    & " X (" & ventas.dbcuenta.Item(1, FilaT).Value & ") " &
                    ventas.dbcuenta.Item(2, FilaT).Value & vbNewLine)

                    ' Modificadores in '
                    If ventas.dbcuenta.Item(12, FilaT).Value <> "" Then
                        Dim CLineMo As String()
                        CLineMo = New String(5) {}

                        CLineMo = Split(ventas.dbcuenta.Item(12, FilaT).Value, "|")
                        If CLineMo(0) <> "" Then cambiacta.Append("  *** " &
                                       Left("(" & CLineMo(0) & ")" & CLineMo(1), 30) & vbNewLine)

                    End If

                    If ventas.dbcuenta.Item(13, FilaT).Value <> "" Then
                        Dim CLinePo As String()
                        CLinePo = New String(5) {}

                        CLinePo = Split(ventas.dbcuenta.Item(13, FilaT).Value, "|")

                        If CLinePo(0) <> "" Then cambiacta.Append("  *** " &
                                       Left("(" & CLinePo(0) & ")" & CLinePo(1), 30) & vbNewLine)

                    End If

                    If ventas.dbcuenta.Item(14, FilaT).Value <> "" Then
                        Dim CLineCA As String()
                        CLineCA = New String(5) {}

                        CLineCA = Split(ventas.dbcuenta.Item(14, FilaT).Value, "|")

                        If CLineCA(0) <> "" Then cambiacta.Append("  *** " &
                                           Left("(" & CLineCA(0) & ")" & CLineCA(1), 30) & vbNewLine)

                    End If

                    If ventas.dbcuenta.Item(15, FilaT).Value <> "" Then

                        ' Column 15 is a free note, framed by markers so it stands out in the
                        ' order.
                        MoNstr = "<¡- " & ventas.dbcuenta.Item(15, FilaT).Value & " -!>"

                        cambiacta.Append(MoNstr & vbNewLine)
                    End If

                End If

            End If

        Next

        ' The table label joins the type and table captions, and `VipArea` upper-cased with
        ' `YoSoy` tells which area and station sent it.
        W_M3 = CrearNoti(ventas.lbltipo.Text & ventas.lbltable.Text, ventas.lblcuenta.Text, eNUMER1, cambiacta.ToString,
                           VipArea.ToString.ToUpper, YoSoy)

        If W_M3 = True Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Writes a grid as tab-separated text, overwriting `nfile`. It writes the company name and
    ''' RIF, the title between blank lines, then the header row, one line per row (each cell
    ''' followed by a tab, the last one too), and `FinalLine`. It returns False on any error.
    ''' </summary>
    Friend Function ExportarReporteS(ByVal subji As Object, ByVal titulos As String, ByVal nfile As String, ByVal FinalLine As String) As Boolean

        Dim dat_grid As DataGridView = subji
        Dim col, fil As Integer

        Dim CadeStr As StringBuilder

        Try

            CadeStr = New StringBuilder

            FileOpen(1, nfile, OpenMode.Output)

            PrintLine(1, NombreEmpresa.ToString)
            PrintLine(1, RifEmpresa.ToString)

            ' Printing `vbNewLine` through `PrintLine` adds its own line end too, so each of these
            ' leaves two line breaks.
            PrintLine(1, vbNewLine)
            PrintLine(1, titulos)
            PrintLine(1, vbNewLine)

            CadeStr.Length = 0

            For col = 0 To dat_grid.Columns.Count - 1

                CadeStr.Append(dat_grid.Columns(col).HeaderText & vbTab)

            Next

            PrintLine(1, CadeStr.ToString)

            col = 0

            For fil = 0 To dat_grid.Rows.Count - 1
                CadeStr.Length = 0

                For col = 0 To dat_grid.Columns.Count - 1

                    CadeStr.Append(dat_grid.Item(col, fil).Value & vbTab)
                Next

                PrintLine(1, CadeStr.ToString)

            Next

            PrintLine(1, FinalLine)

            FileClose(1)
            Return True

        Catch ex As Exception
            FileClose(1)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Looks up a product version in a remote XML list. Each text node becomes
    ''' "//name&lt;TAB&gt;value//", and splitting on "//" leaves "name&lt;TAB&gt;value" entries. The
    ''' value of the entry whose first six characters match `alove`'s is returned, e.g.
    ''' `&lt;abcdef1&gt;2.0&lt;/abcdef1&gt;` and "abcdefX" → "2.0".
    ''' </summary>
    Friend Function VersionProductoDordaBex(ByVal alove As String) As String

        Dim RepoFile As StringBuilder
        Dim ifa_ As Integer

        Dim catch33 As WebRequest = WebRequest.Create("http://updates.vendor.example/vistas/productos/sist1.xml")

        RepoFile = New StringBuilder
        Try

            Using res As WebResponse = catch33.GetResponse
            Dim Knaster As IO.Stream = res.GetResponseStream()
            Dim xMlDOC As XmlDocument = New XmlDocument()
            Dim xMlRead As XmlTextReader = New XmlTextReader(Knaster)
            xMlRead.DtdProcessing = DtdProcessing.Ignore
            Dim XmlSeria As String = ""

            Do While (xMlRead.Read())

                Select Case xMlRead.NodeType

                    Case XmlNodeType.Element
                        ' A text node inherits the name of the last element opened, so nested text
                        ' is filed under its innermost element.
                        XmlSeria = "//" & xMlRead.Name & vbTab

                    Case XmlNodeType.Text
                        RepoFile.Append(XmlSeria & xMlRead.Value & "//")

                    Case XmlNodeType.EndElement

                End Select

            Loop

            If RepoFile.Length < 1 Then
                Return "No Disponible"
            End If

            Dim aca() As String
            ReDim aca(10)

            Dim gkt(10) As String

            aca = Split(RepoFile.ToString, "//")

            Dim ok1 As String

            ok1 = "No Disponible"

            ' Every split entry is checked.
            For ifa_ = 0 To aca.Length - 1

                ' The last matching entry wins when several share the same six leading characters.
                If Left(aca(ifa_), 6) = Left(alove, 6) Then

                    gkt = Split(aca(ifa_), vbTab)

                    ok1 = gkt(1)

                End If
            Next

            Return ok1
            End Using

        Catch ex As Exception

            Return "No Disponible"
        End Try

    End Function

    ''' <summary>
    ''' The name that the tax authority's public taxpayer look-up holds for the RIF dd (written as
    ''' the customer's file keeps it, without dots or hyphens), or "" when the RIF is not
    ''' registered or the service can't be reached.
    ''' </summary>
    Friend Function ConsultarSeniat(ByVal dd As String) As String

        ' The RIF is trimmed, stripped of dots and hyphens and upper-cased, e.g. " j-1234.5678-9 "
        ' → "J123456789".
        Dim catch33 As WebRequest = WebRequest.Create("http://contribuyente.seniat.gob.ve/getContribuyente/getrif?rif=" & UCase(Replace(Replace(Trim(dd), ".", ""), "-", "")))

        Try

            ' The response is let go on every way out, so that look-ups do not use up the connections.
            Using res As WebResponse = catch33.GetResponse
                Dim xMlRead As XmlTextReader = New XmlTextReader(res.GetResponseStream())
                xMlRead.DtdProcessing = DtdProcessing.Ignore
                Dim XmlSeria As String = ""

                ' The answer is <rmln:Rif><rmln:Nombre>NAME</rmln:Nombre>...</rmln:Rif>.
                Do While (xMlRead.Read())

                    Select Case xMlRead.NodeType

                        Case XmlNodeType.Element
                            ' `LocalName` drops the "rmln:" prefix, so the test below compares
                            ' with "Nombre" alone.
                            XmlSeria = xMlRead.LocalName

                        Case XmlNodeType.Text
                            If XmlSeria = "Nombre" Then Return Trim(xMlRead.Value)

                    End Select

                Loop
            End Using

            Return ""

        Catch ex As Exception

            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Validates an e-mail `TextBox`. It needs at least 7 characters and an "@", and forbids commas
    ''' because ";" separates addresses. On failure it warns and focuses the box.
    ''' </summary>
    Friend Function checkMail(ByVal OB As Object) As Boolean
        Dim Corre As New TextBox

        Corre = OB

        If Corre.Text.Length < 7 Then
            MsgBox("¡El correo Electrónico es Obligatorio!", MsgBoxStyle.Exclamation, "Datos Incompletos")
            Corre.Focus()
            Return False

        End If

        If InStr(Corre.Text, "@") = 0 Then
            MsgBox("¡El correo Electrónico escrito esta Incorrecto!", MsgBoxStyle.Exclamation, "Datos Incompletos")
            Corre.Focus()
            Return False
        End If

        If InStr(Corre.Text, ",") > 0 Then
            MsgBox("¡El caracter "","" No esta permitido, para separar utilice "";""!", MsgBoxStyle.Exclamation, "Caracter No Valido")

            Corre.Focus()
            Return False
        End If

        Corre.Text = Replace(Replace(Corre.Text.ToLower.ToLower, " ", ""), "'", "")
        Return True

    End Function

    ''' <summary>
    ''' Deletes two fixed files from the company's Data folder when present. Any error is ignored.
    ''' </summary>
    Friend Sub sayjello()

        Try
            If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Data\isoafS033.tmp") Then

                My.Computer.FileSystem.DeleteFile(RGlobaL & Empfolder & "Data\isoafS033.tmp")

            End If

            If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Data\mclobiscuit33.dll") Then

                My.Computer.FileSystem.DeleteFile(RGlobaL & Empfolder & "Data\mclobiscuit33.dll")

            End If

        Catch ex As Exception

        End Try

    End Sub

End Module
