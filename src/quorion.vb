' Drives a receipt printer through a native DLL: each operation builds a semicolon-separated
' command string, passes it with a 1024-space reply buffer to SendCommand, and reads the integer
' that comes back. SendCommand counts 0 as success, while the port, close and version calls count
' 1 as success. A session starts with QUO_Inicia or QUO_OpenPort. QUO_funciones or QUO_funcionesN
' then copy the printer reply into the shared date, time, serial and counter fields that
' QUO_fechaPrinter and the invoice methods rely on. Invoices and credit notes go through F2
' commands and are cancelled with QUO_CancelTR when a checked step fails. Copies, receipts, quotes
' and slips are framed as F1;1, a run of F1;3 text lines and F1;2, with QUO_Cut sent when that
' last step fails.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Math
Public Class quorion
   ''' <summary>
   ''' Cleared at the start of QUO_Legal and QUO_LegNotaCr; after a successful invoice, a length
   ''' above 1 makes QUO_Legal print the serial sheet through QUO_Hojaseriales.
   ''' </summary>
   Private serialesAdd As New System.Text.StringBuilder
   ''' <summary>
   ''' SendCommand takes the command text and a reply buffer; every caller here treats a return of 0
   ''' as success and any other value as a printer error code, which QUO_StatusErroR can turn into a
   ''' message.
   ''' </summary>
   Private Declare Function SendCommand Lib "quorion.dll" (ByVal cmd As String, ByVal trama As String) As Integer
   ''' <summary>
   ''' Unlike SendCommand, the port and version entry points report success as 1, so the wrappers
   ''' below compare against 1 rather than 0.
   ''' </summary>
   Private Declare Function OpenComPort Lib "quorion.dll" (ByVal port As Integer, ByVal baudrate As Integer) As Integer
   Private Declare Function CloseComPort Lib "quorion.dll" () As Integer
   ''' <summary>
   ''' Takes the four address octets as separate integers plus a final reg value; QUO_OpenIP_Port
   ''' passes its Short arguments straight through, widened to Integer.
   ''' </summary>
   Private Declare Function OpenIPPort Lib "quorion.dll" (ByVal ip0 As Integer, ByVal ip1 As Integer, ByVal ip2 As Integer, ByVal ip3 As Integer, ByVal reg As Integer) As Integer
   Private Declare Function CloseIPPort Lib "quorion.dll" () As Integer
   Private Declare Function GetVer Lib "quorion.dll" (ByVal vers As String) As Integer
   ''' <summary>
   ''' Returns True only when the DLL answers 1. QUO_OpenPort and QUO_Inicia call it before opening
   ''' and ignore its result, so a failed close never stops the open that follows.
   ''' </summary>
   Friend Function QUO_Closeport() As Boolean
       Dim result As Integer
       result = CloseComPort()
       If result = 1 Then
           Return True
       Else
           Return False
       End If
   End Function
   ''' <summary>
   ''' Maps the shared PFpuerto text to a COM number and opens that port, setting the shared
   ''' PFNerror flag so later calls can tell whether the printer was reached.
   ''' </summary>
   Friend Function QUO_OpenPort() As Boolean
       Dim result As Boolean
       Dim port As Integer
       Dim begin As Integer
       ' Matching is on the exact text: "COM1" through "COM6" map to 1 to 6, "IP" switches to the
       ' network path, and any other text falls back to port 1.
       Select Case PFpuerto.ToString
           Case Is = "COM1"
               port = 1
           Case Is = "COM2"
               port = 2
           Case Is = "COM3"
               port = 3
           Case Is = "COM4"
               port = 4
           Case Is = "COM5"
               port = 5
           Case Is = "COM6"
               port = 6
           Case Is = "IP"
               ' The network path uses a fixed address and returns at once, so it never reaches
               ' the COM close and open below; QUO_OpenIP_Port sets PFNerror itself.
               result = QUO_OpenIP_Port(192, 168, 0, 250, 0)
               Return result
           Case Else
               port = 1
       End Select
       ' Any open COM port is closed first so that a repeated call reopens from a known state; the
       ' close result is ignored.
       QUO_Closeport()
       Try
           ' The second argument is always the literal 6. A return of 1 clears PFNerror; any other
           ' value, or an exception from the native call such as a DLL that cannot be loaded, sets
           ' PFNerror and returns False.
           begin = OpenComPort(port, 6)
           If begin = 1 Then
               PFNerror = False
               Return True
           End If
           PFNerror = True
           Return False
       Catch ex As Exception
           PFNerror = True
           Return False
       End Try
   End Function
   ''' <summary>
   ''' Closes any network connection first, then opens the given address; a result of 1 clears
   ''' PFNerror and returns True, while other results and exceptions set PFNerror and return False.
   ''' </summary>
   Friend Function QUO_OpenIP_Port(ByVal ip1 As Short, ByVal ip2 As Short, ByVal ip3 As Short, ByVal ip4 As Short, ByVal ereg As Short) As Boolean
       Dim result As Integer
       QUO_CloseIP_port()
       Try
           result = OpenIPPort(ip1, ip2, ip3, ip4, ereg)
           If result = 1 Then
               PFNerror = False
               Return True
           Else
               PFNerror = True
               Return False
           End If
       Catch ex As Exception
           PFNerror = True
           Return False
       End Try
   End Function
   ''' <summary>
   ''' Mirrors QUO_Closeport for the network connection: True only on a DLL result of 1.
   ''' </summary>
   Friend Function QUO_CloseIP_port() As Boolean
       Dim result As Integer
       result = CloseIPPort()
       If result = 1 Then
           Return True
       Else
           Return False
       End If
   End Function
   ''' <summary>
   ''' Has no declared return type, so it returns Object: either the vers variable after GetVer or
   ''' the fixed error text.
   ''' </summary>
   Friend Function QUO_Ver_dll()
       Dim result As Integer
       ' vers starts as 30 spaces and is the string GetVer receives; on a result of 1 the method
       ' returns that same variable, on anything else the fixed text.
       Dim vers As String = Space(30)
       result = GetVer(vers)
       If result = 1 Then
           Return vers
       Else
           Return "Error al Validar"
       End If
   End Function
   ''' <summary>
   ''' Asks the printer for its F0;3 reply and copies fields of it into shared state: date, time and
   ''' machine serial into their StringBuilders, and the next invoice number into NFacturaGeneral,
   ''' NControlft and lAZz. It has to run before QUO_fechaPrinter, which compares the date stored
   ''' here.
   ''' </summary>
   Public Sub QUO_funciones()
       Dim result As Integer, vout, cmd As String
       Dim vec As String()
       ' The reply is read back from vout after the call, so a fresh 1024-space buffer is built on
       ' every call.
       vout = Space(1024)
       Try
           cmd = "F0;3"
           result = SendCommand(cmd, vout)
           ReDim vec(25)
           ' Only a result of 0 lets the reply fields be read; any other value leaves every shared
           ' counter as it was.
           If result = 0 Then
               ' Split replaces the array sized by ReDim, so the fields read below depend only on
               ' how many |-separated parts the reply has. Fewer than 23 parts makes a later index
               ' throw into the Catch, which can leave Pfdate or pftime cleared but empty and the
               ' counters untouched.
               vec = Split(vout, "|")
               Pfdate.Length = 0
               Pfdate.Append(vec(18))
               pftime.Length = 0
               pftime.Append(vec(19))
               SerialMaquinaN.Length = 0
               SerialMaquinaN.Append(vec(17))
               ' Val reads the leading digits of the field and the next number is one higher: a
               ' field of "00000123" gives 123, so NFacturaGeneral and NControlft become 124. A
               ' blank or non-numeric field gives 0, so the next number becomes 1.
               NFacturaGeneral = Val(vec(21)) + 1
               NControlft = NFacturaGeneral
               ' lAZz follows the same plus-one rule from field 22.
               lAZz = Val(vec(22)) + 1
           Else
               MsgBox("Error de counicación con la impresora Quorion", MsgBoxStyle.Critical, "Error de comunicación")
               ' PFNerror is set only on this nonzero-result path, so callers can check it after
               ' the call to know the shared fields were not refreshed.
               PFNerror = True
               Exit Sub
           End If
       Catch ex As Exception
           ' Exceptions such as a reply with too few fields do not set PFNerror; QUO_ReadStatus
           ' only shows a message if a fresh F0 now returns an error code.
           QUO_ReadStatus()
       End Try
   End Sub
   ''' <summary>
   ''' Same reply handling as QUO_funciones, but the next number comes from field 20 and goes to
   ''' NCreditoGeneral instead of NFacturaGeneral; NControlft and lAZz are updated as before.
   ''' </summary>
   Public Sub QUO_funcionesN()
       Dim result As Integer, vout, cmd As String
       Dim vec As String()
       vout = Space(1024)
       Try
           cmd = "F0;3"
           result = SendCommand(cmd, vout)
           ReDim vec(25)
           If result = 0 Then
               vec = Split(vout, "|")
               Pfdate.Length = 0
               Pfdate.Append(vec(18))
               pftime.Length = 0
               pftime.Append(vec(19))
               SerialMaquinaN.Length = 0
               SerialMaquinaN.Append(vec(17))
               ' Example: a field 20 of "45" makes NCreditoGeneral and NControlft both 46.
               NCreditoGeneral = Val(vec(20)) + 1
               NControlft = NCreditoGeneral
               lAZz = Val(vec(22)) + 1
           Else
               MsgBox("No hay comunicación con la impresora Quorion", MsgBoxStyle.Critical, "Error de comunicación")
               PFNerror = True
               Exit Sub
           End If
       Catch ex As Exception
           QUO_ReadStatus()
       End Try
   End Sub
   ''' <summary>
   ''' Compares the printer date stored in Pfdate by QUO_funciones or QUO_funcionesN with
   ''' main.lblfecaja.Text; the two strings must match exactly to return True. Both mismatch
   ''' branches end without Return, so the function then yields the default False.
   ''' </summary>
   Friend Function QUO_fechaPrinter() As Boolean
       Dim r, PFFecha As String
       ' Hoyes and AhoraEs are refreshed on every call, whether or not the dates match.
       Hoyes.Length = 0
       Hoyes.Append(main.lblfecaja.Text)
       AhoraEs.Length = 0
       AhoraEs.Append(CStr(TimeOfDay))
       r = Pfdate.ToString
       If Pfdate.ToString <> Hoyes.ToString Then
           ' A Pfdate that begins with "//" gets the no-communication message instead of the
           ' date-mismatch message, which quotes both dates.
           If Left(r, 2) = "//" Then
               MsgBox("¡No Existe comunicación Activa con la Impresora Fiscal!" & vbNewLine & "¡Verifique que este encendida y correctamente conectada!", MsgBoxStyle.Critical, "Error de Comunicación")
           Else
               MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" & vbNewLine & "Impresora fiscal: " & r & vbNewLine & "Fecha de Programa: " & main.lblfecaja.Text & vbNewLine & "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical, "Error de Fecha")
           End If
       Else
           Return True
       End If
   End Function
   ''' <summary>
   ''' Prints an invoice from the grid in Obji in a fixed order: status check, customer header, one
   ''' command per row, optional service and discount lines, footer rows, the payment step, footer
   ''' reset and an optional serial sheet. After the header is sent, each checked failure cancels
   ''' through QUO_CancelTR and sets PFNerror. Grid columns read: 0 quantity, 1 text placed before
   ''' the description when fis1 is set, 2 description, 3 unit price, 5 tax label, 6 unit, 7
   ''' warranty text.
   ''' </summary>
   Friend Function QUO_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, _
 ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, _
 ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, _
 ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, _
 ByVal PedNum As String, ByVal nota1 As String, ByVal nota2 As String) As Boolean
       Dim grid As DataGridView = Obji
       ' The function value starts False so every Exit Function below returns failure.
       QUO_Legal = False
       Dim result As Integer
       Dim nmoni, descip As Double
       Dim vout, nIVA, Ncliente, det_cli As String
       vout = Space(1024)
       serialesAdd.Length = 0
       PFNerror = False
       ' QUO_ReadStatus returns True when the printer reports an error, so the invoice is
       ' abandoned before any of its commands are sent.
       If QUO_ReadStatus() Then Exit Function
       PFNerror = False
       ' The identity field always leads the header, quoted and cut to 38 characters. When it is
       ' empty, only that empty quoted field is sent and the name and address are left out.
       det_cli = """" & Left(cii.ToUpper, 38) & """"
       If cii.Length > 0 Then
           det_cli = det_cli & ";" & """" & Left(clinti.ToUpper, 38) & """"
           ' Names over 38 characters continue in a second field from character 39, up to 38 more:
           ' a 50-character name becomes fields of 38 and 12. Characters past 76 are not sent.
           If clinti.Length > 38 Then det_cli = det_cli & ";" & """" & Mid(clinti.ToUpper, 39, 38) & """"
           ' The phone text is joined to the address before splitting, so both share the same two
           ' 38-character fields; the address, unlike the name, keeps its original case.
           diri = diri & " " & tili
           det_cli = det_cli & ";" & """" & Left(diri, 38) & """"
           If diri.Length > 38 Then det_cli = det_cli & ";" & """" & Mid(diri, 39, 38) & """"
       End If
       Dim cmd As String
       ' The customer fields follow the fixed F2;1;0;3 prefix. A failure here shows the raw result
       ' code in the message box title instead of going through QUO_StatusErroR.
       Dim ZZ2 As String = "F2" & ";" & 1 & ";" & 0 & ";" & 3 & ";" & det_cli
       result = SendCommand(ZZ2, vout)
       If result <> 0 Then
           MsgBox("Error Devuelto por Impresora", MsgBoxStyle.Exclamation, "Código de errror " & result)
           QUO_CancelTR()
           PFNerror = True
           Return False
       End If
       Dim fila As Integer, strCantidad As String, strNom As String, strUM As String
       Dim strPrecio As String, strDesc As String
       Dim dblPrecio, DblVlrFila As Double, ndeptoFis As String, Mdeps As String
       Dim prdesc As String
       Dim vec As String()
       Try
           ' Each grid row becomes either a free-text line or a sold item, in grid order; the
           ' first item that fails stops the loop and cancels through QUO_CancelTR.
           For fila = 0 To grid.Rows.Count - 1
               ' The tax label in column 5 picks the tax code: "IVA1" gives "1", "IVA2" gives "2",
               ' "IVA3" gives "3", and "EXENTO" or any other value, an empty cell included, gives
               ' "4".
               If grid.Item(5, fila).Value = "EXENTO" Then
                   nIVA = "4"
               ElseIf grid.Item(5, fila).Value = "IVA1" Then
                   nIVA = "1"
               ElseIf grid.Item(5, fila).Value = "IVA2" Then
                   nIVA = "2"
               ElseIf grid.Item(5, fila).Value = "IVA3" Then
                   nIVA = "3"
               Else
                   nIVA = "4"
               End If
               ' CDbl runs before the quantity test, so even a text-only row needs a convertible
               ' value in column 3; text it cannot convert, such as an empty string, throws into
               ' the Catch below.
               dblPrecio = CDbl(grid.Item(3, fila).Value)
               ' A quantity of zero or less marks a comment row: its column 2 text, cut to 40
               ' characters, goes out as U4000;1 followed by U5;4001;. Only the result of the
               ' second command is checked.
               If CDbl(grid.Item(0, fila).Value) <= 0 Then
                   cmd = "U4000;1;""" & Left(grid.Item(2, fila).Value, 40) & """"
                   result = SendCommand(cmd, vout)
                   cmd = "U5;4001;"
                   result = SendCommand(cmd, vout)
                   If result <> 0 Then
                       QUO_StatusErroR(result)
                       QUO_CancelTR()
                       PFNerror = True
                       Return False
                   End If
               Else
                   ' The price is zero-padded to eight integer digits and two decimals: 12.5
                   ' becomes "00000012.50". Format uses the current culture's decimal separator.
                   strPrecio = Format(dblPrecio, "00000000.00")
                   ' When column 6 reads "UNI" in any letter case, the quantity is the rightmost
                   ' eight characters of the cell as typed; otherwise it is formatted with five
                   ' integer digits and two decimals, so 2.5 becomes "00002.50".
                   If UCase(grid.Item(6, fila).Value) = "UNI" Then strCantidad = Right(grid.Item(0, fila).Value, 8) Else strCantidad = Format(CDbl(grid.Item(0, fila).Value), "00000.00")
                   ' fis1 chooses the description: column 1, a dash and the uppercased column 2
                   ' text through Reemp, or the column 2 text through Reemp alone with its case
                   ' kept. Both are cut to 25 characters, so with fis1 a long column 1 value
                   ' leaves less room for the description.
                   If fis1 Then
                       ' Item command fields, in order: quoted description, price, tax code,
                       ' quantity. A nonzero result is shown through QUO_StatusErroR before the
                       ' cancel.
                       cmd = "F2" & ";" & 3 & ";" & """" & Left(grid.Item(1, fila).Value.ToString & " - " & Reemp(grid.Item(2, fila).Value.ToString.ToUpper), 25) & """" & ";" & strPrecio & ";" & nIVA & ";" & strCantidad
                       result = SendCommand(cmd, vout)
                       If result <> 0 Then
                           QUO_StatusErroR(result)
                           QUO_CancelTR()
                           PFNerror = True
                           Return False
                       End If

                   Else
                       cmd = "F2" & ";" & 3 & ";" & """" & Left(Reemp(grid.Item(2, fila).Value.ToString), 25) & """" & ";" & strPrecio & ";" & nIVA & ";" & strCantidad
                       result = SendCommand(cmd, vout)
                       If result <> 0 Then
                           QUO_StatusErroR(result)
                           QUO_CancelTR()
                           PFNerror = True
                           Return False
                       End If

                   End If
                   ' When fis2 is set and column 7 has a value, a warranty line follows the item
                   ' through the same U4000;1 and U5;4001; pair as comment rows; neither result is
                   ' checked, so these lines never cancel the invoice.
                   If fis2 And grid.Item(7, fila).Value <> Nothing Then
                       cmd = "U4000;1;""" & "Garantia: " & Left(grid.Item(7, fila).Value, 40) & """"
                       result = SendCommand(cmd, vout)
                       cmd = "U5;4001;"
                       result = SendCommand(cmd, vout)
                   End If
               End If
           Next
           ' A positive Tot_Recargo is sent as one more item priced at the surcharge amount,
           ' quantity "00001.00" and tax code "4", labelled with prRec at two decimals, for
           ' example "SERVICIO (10.00 %)" in a dot-decimal culture.
           If Tot_Recargo > 0 Then
               Dim prrecs As String, Tot_Recargos As String, r2 As String
               prrecs = Format(prRec, "00.00")
               Tot_Recargos = Format(Tot_Recargo, "00000000.00")
               r2 = Format(1, "00000.00")
               nIVA = "4"
               cmd = "F2" & ";" & 3 & ";""" & "SERVICIO (" & prrecs & " %)" & """" & ";" & Tot_Recargos & ";" & nIVA & ";" & r2
               result = SendCommand(cmd, vout)
               If result <> 0 Then
                   QUO_StatusErroR(result)
                   QUO_CancelTR()
                   PFNerror = True
                   Return False
               End If
           End If
           ' The discount goes as an F2;6 command with prdes at two decimals and any comma
           ' removed: in a comma-decimal culture 10 becomes "10,00" and then "1000"; in a
           ' dot-decimal culture it stays "10.00".
           If prdes > 0 Then
               prdesc = Format(prdes, "00.00")
               cmd = "F2" & ";" & 6 & ";" & ";" & 1 & ";""" & "Descuento %" & """" & ";" & Replace(prdesc, ",", "") & ";" & ";" & 356
               result = SendCommand(cmd, vout)
               If result <> 0 Then
                   QUO_StatusErroR(result)
                   QUO_CancelTR()
                   PFNerror = True
                   Return False
               End If
           End If
           PFNerror = False
           Dim modoP, mpagos1 As String
           modoP = ""
           ' mpagos1 uses a grouping pattern, so 1234.5 becomes "1,234.50" in a culture with comma
           ' grouping and dot decimals.
           mpagos1 = Format(Mipago1, ",0.00")
           ' modoP holds the payment fields appended to the final F2;2 command. Credit sales send
           ' an empty amount, type 2 and a fixed label; cash sales send type 1 and the first ten
           ' characters of det_Pago, uppercased.
           If Cond_pago = True Then
               modoP = ";" & ";" & 2 & ";" & """" & "VENTA A CREDITO" & """"
           Else
               ' The amount field is filled only when Mipago1 exceeds MontoApagar; an exact or
               ' smaller payment sends it empty.
               If Mipago1 <= MontoApagar Then
                   modoP = ";" & ";" & 1 & ";" & """" & Left(det_Pago.ToUpper, 10) & """"
               Else
                   modoP = ";" & mpagos1 & ";" & 1 & ";" & """" & Left(det_Pago.ToUpper, 10) & """"
               End If
           End If
           ' U5;1 surrounds the footer-row writes: once before the U9 rows, once after them, then
           ' again before and after the rows are blanked following the payment step.
           cmd = "U5;1"
           result = SendCommand(cmd, vout)
           Dim fila2 As Integer
           ' fila2 is the last footer row written. Row 1 always holds the payment condition, and
           ' each optional row below takes the next number, so at most six rows are filled.
           fila2 = 1
           If Cond_pago = False Then
               cmd = "U9;" & fila2 & ";0;" & """" & "CONTADO" & """"
               result = SendCommand(cmd, vout)
           Else
               ' The credit footer passes FechaVence through Reemp before quoting it.
               cmd = "U9;" & fila2 & ";0;" & """" & "Credito Vence el " & Reemp(FechaVence) & """"
               result = SendCommand(cmd, vout)
           End If
           ' The row is gated on PedNum but prints mensajeNuevo; an empty PedNum compares equal to
           ' Nothing, so it also skips the row.
           If PedNum <> Nothing Then
               fila2 = fila2 + 1
               cmd = "U9;" & fila2 & ";0;" & """" & mensajeNuevo & """"
               result = SendCommand(cmd, vout)
           End If
           ' Seller names of two characters or fewer are skipped; a vendedor of Nothing throws
           ' here and ends in the Catch.
           If vendedor.Length > 2 Then
               Ncliente = vendedor.ToUpper
               fila2 = fila2 + 1
               cmd = "U9;" & fila2 & ";0;" & """" & "Vendedor: " & Ncliente & """"
               result = SendCommand(cmd, vout)
           End If
           ' When IsContribuyente is False, the text ElTipo_Contribuyente returns for
           ' MyContribuyentE and MyCodeCountry fills the next row.
           If IsContribuyente = False Then
               Ncliente = ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry)
               fila2 = fila2 + 1
               cmd = "U9;" & fila2 & ";0;" & """" & Ncliente & """"
               result = SendCommand(cmd, vout)
           End If
           ' FisMsgDynamic needs more than two characters to print at all.
           If FisMsgDynamic.Length > 2 Then
               fila2 = fila2 + 1
               Ncliente = Left(FisMsgDynamic.ToString, 40)
               cmd = "U9;" & fila2 & ";0;" & """" & Ncliente & """"
               result = SendCommand(cmd, vout)
               ' A message longer than 40 characters is split into a second footer row taken from
               ' character 41, so a 60-character message prints as rows of 40 and 20.
               If FisMsgDynamic.Length > 40 Then
                   fila2 = fila2 + 1
                   Ncliente = Mid(FisMsgDynamic.ToString, 41, 40)
                   cmd = "U9;" & fila2 & ";0;" & """" & Ncliente & """"
                   result = SendCommand(cmd, vout)
               End If
           End If
           ' Rows after the last written one, up to 9, are set to empty text; with six rows at
           ' most, rows 7 to 9 are blanked on every invoice.
           If fila2 < 9 Then
               For f = fila2 + 1 To 9
                   cmd = "U9;" & f & ";0;" & """" & """"
                   result = SendCommand(cmd, vout)
               Next
           End If
           cmd = "U5;1"
           result = SendCommand(cmd, vout)
           ' The F2;2 command carries the payment fields after all items and footer rows; it is
           ' the only footer-stage result checked. A failure cancels, sets PFNerror and leaves
           ' through Exit Function with the False set at the start.
           cmd = "F2" & ";" & 2 & modoP
           result = SendCommand(cmd, vout)
           If result <> 0 Then
               QUO_CancelTR()
               PFNerror = True
               Exit Function
           End If
           cmd = "U5;1"
           result = SendCommand(cmd, vout)
           Dim f2 As Integer
           ' After the payment step, rows 0 to 9 are all set to empty text, row 0 included, which
           ' the footer writes above never use; these results are not checked.
           For f2 = 0 To 9
               cmd = "U9;" & f2 & ";0;" & """" & """"
               result = SendCommand(cmd, vout)
           Next
           cmd = "U5;1"
           result = SendCommand(cmd, vout)
           ' Every path that sets PFNerror True has already returned, so reaching here returns
           ' True; the serial sheet's own result does not change that.
           If PFNerror = False Then
               If serialesAdd.Length > 1 Then
                   ' The serial sheet gets NFacturaGeneral, the date text from main.lblfecaja and
                   ' the same grid.
                   QUO_Hojaseriales(clinti, cii, NFacturaGeneral, main.lblfecaja.Text, PedNum, Obji)
               End If
               Return True
           Else
               Return False
           End If
       Catch ex As Exception
           ' Exceptions here, for example from a grid cell that CDbl cannot convert, show the
           ' printer status first, cancel the open invoice and then show the generic failure message.
           QUO_ReadStatus()
           QUO_CancelTR()
           MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
           Return False
       End Try
   End Function
   ''' <summary>
   ''' Prints a credit note through the same item, surcharge, discount and footer steps as
   ''' QUO_Legal, with these differences: the header opens with F2;12 and always carries five
   ''' fields, item failures are reported through QUO_ReadStatus, no FisMsgDynamic rows are written,
   ''' the final F2;13 carries no payment fields, and no serial sheet is printed.
   ''' </summary>
   Friend Function QUO_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, _
   ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, _
   ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, _
   ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, _
   ByVal PedNum As String, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
       Dim grid As DataGridView = Obji
       Dim result As Integer
       QUO_LegNotaCr = False
       Dim nmoni, descip As Double
       Dim vout, nIVA, Ncliente, det_cli As String
       vout = Space(1024)
       serialesAdd.Length = 0
       PFNerror = False
       If QUO_ReadStatus() Then Exit Function
       PFNerror = False
       ' An empty identity replaces both identity and name with "No Contribuyente", so the header
       ' always carries a name field.
       If cii.Length = 0 Then
           cii = "No Contribuyente"
           clinti = "No Contribuyente"
       End If
       det_cli = """" & Left(cii.ToUpper, 38) & """"
       det_cli = det_cli & ";" & """" & Left(clinti.ToUpper, 38) & """"
       ' nota1, nota2 and serialprt1 follow fixed labels and are not cut, unlike the 38-character
       ' identity and name fields.
       det_cli = det_cli & ";" & """" & "Factura Afectada: " & nota1 & """"
       det_cli = det_cli & ";" & """" & "Factura de Fecha: " & nota2 & """"
       det_cli = det_cli & ";" & """" & "Serial Impresora: " & serialprt1 & """"

       Dim cmd As String
       ' The header prefix differs from QUO_Legal only in its second field, 12 instead of 1.
       Dim ZZ2 As String = "F2" & ";" & 12 & ";" & 0 & ";" & 3 & ";" & det_cli
       result = SendCommand(ZZ2, vout)
       If result <> 0 Then
           MsgBox("Error Devuelto por Impresora", MsgBoxStyle.Exclamation, "Código de errror " & result)
           QUO_CancelTR()
           PFNerror = True
           Return False
       End If
       Dim fila As Integer, strCantidad As String, strNom As String, strUM As String
       Dim strPrecio As String, strDesc As String
       Dim dblPrecio, DblVlrFila As Double, ndeptoFis As String, Mdeps As String
       Dim vec As String()
       Try
           For fila = 0 To grid.Rows.Count - 1
               If grid.Item(5, fila).Value = "EXENTO" Then
                   nIVA = "4"
               ElseIf grid.Item(5, fila).Value = "IVA1" Then
                   nIVA = "1"
               ElseIf grid.Item(5, fila).Value = "IVA2" Then
                   nIVA = "2"
               ElseIf grid.Item(5, fila).Value = "IVA3" Then
                   nIVA = "3"
               Else
                   nIVA = "4"
               End If
               dblPrecio = CDbl(grid.Item(3, fila).Value)
               If CDbl(grid.Item(0, fila).Value) <= 0 Then
                   cmd = "U4000;1;""" & Left(grid.Item(2, fila).Value, 40) & """"
                   result = SendCommand(cmd, vout)
                   cmd = "U5;4001;"
                   result = SendCommand(cmd, vout)
                   If result <> 0 Then
                       ' A failed step here calls QUO_ReadStatus, which sends a fresh F0 and shows
                       ' a message only if that answer is nonzero; the failing command's own code
                       ' is not shown.
                       QUO_ReadStatus()
                       QUO_CancelTR()
                       PFNerror = True
                       Return False
                   End If
               Else
                   strPrecio = Format(dblPrecio, "00000000.00")
                   If UCase(grid.Item(6, fila).Value) = "UNI" Then strCantidad = Right(grid.Item(0, fila).Value, 8) Else strCantidad = Format(CDbl(grid.Item(0, fila).Value), "00000.00")
                   If fis1 Then
                       cmd = "F2" & ";" & 3 & ";" & """" & Left(grid.Item(1, fila).Value.ToString & " - " & Reemp(grid.Item(2, fila).Value.ToString.ToUpper), 25) & """" & ";" & strPrecio & ";" & nIVA & ";" & strCantidad
                       result = SendCommand(cmd, vout)
                       If result <> 0 Then
                           QUO_ReadStatus()
                           QUO_CancelTR()
                           PFNerror = True
                           Return False
                       End If
                   Else
                       cmd = "F2" & ";" & 3 & ";" & """" & Left(Reemp(grid.Item(2, fila).Value.ToString), 25) & """" & ";" & strPrecio & ";" & nIVA & ";" & strCantidad
                       result = SendCommand(cmd, vout)
                       If result <> 0 Then
                           QUO_ReadStatus()
                           QUO_CancelTR()
                           PFNerror = True
                           Return False
                       End If

                   End If
                   ' Warranty lines behave as in QUO_Legal: results unchecked, so they never
                   ' cancel the note.
                   If fis2 And grid.Item(7, fila).Value <> Nothing Then
                       cmd = "U4000;1;""" & "Garantia: " & Left(grid.Item(7, fila).Value, 40) & """"
                       result = SendCommand(cmd, vout)
                       cmd = "U5;4001;"
                       result = SendCommand(cmd, vout)
                   End If
               End If
           Next
           If Tot_Recargo > 0 Then
               Dim prrecs As String, Tot_Recargos As String, r2 As String
               prrecs = Format(prRec, "00.00")
               Tot_Recargos = Format(Tot_Recargo, "00000000.00")
               r2 = Format(1, "00000.00")
               nIVA = "4"
               cmd = "F2" & ";" & 3 & ";" & """" & "SERVICIO (" & prrecs & " %)" & """" & ";" & Tot_Recargos & ";" & nIVA & ";" & r2
               result = SendCommand(cmd, vout)
               If result <> 0 Then
                   QUO_ReadStatus()
                   QUO_CancelTR()
                   PFNerror = True
                   Return False
               End If
           End If
           If prdes > 0 Then
               Dim prdesc As String
               prdesc = Format(prdes, "00.00")
               ' Same discount command and comma removal as QUO_Legal.
               cmd = "F2" & ";" & 6 & ";" & ";" & 1 & ";""" & "Descuento %" & """" & ";" & Replace(prdesc, ",", "") & ";" & ";" & 356
               result = SendCommand(cmd, vout)
               If result <> 0 Then
                   QUO_ReadStatus()
                   QUO_CancelTR()
                   PFNerror = True
                   Return False
               End If
           End If
           cmd = "U5;1"
           result = SendCommand(cmd, vout)
           Dim fila2 As Integer
           fila2 = 1
           ' Footer rows follow QUO_Legal: payment condition, order message, seller, taxpayer
           ' text, then blanks up to row 9; with four rows at most, rows 5 to 9 are always
           ' blanked.
           If Cond_pago = False Then
               cmd = "U9;" & fila2 & ";0;" & """" & "CONTADO" & """"
               result = SendCommand(cmd, vout)
           Else
               cmd = "U9;" & fila2 & ";0;" & """" & "Credito Vence el " & Reemp(FechaVence) & """"
               result = SendCommand(cmd, vout)
           End If
           If PedNum <> Nothing Then
               fila2 = fila2 + 1
               cmd = "U9;" & fila2 & ";0;" & """" & mensajeNuevo & """"
               result = SendCommand(cmd, vout)
           End If
           If vendedor.Length > 2 Then
               Ncliente = vendedor.ToUpper
               fila2 = fila2 + 1
               cmd = "U9;" & fila2 & ";0;" & """" & "Vendedor: " & Ncliente & """"
               result = SendCommand(cmd, vout)
           End If
           If IsContribuyente = False Then
               Ncliente = ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry)
               fila2 = fila2 + 1
               cmd = "U9;" & fila2 & ";0;" & """" & Ncliente & """"
               result = SendCommand(cmd, vout)
           End If
           If fila2 < 9 Then
               For f = fila2 + 1 To 9
                   cmd = "U9;" & f & ";0;" & """" & """"
                   result = SendCommand(cmd, vout)
               Next
           End If
           cmd = "U5;1"
           result = SendCommand(cmd, vout)
           PFNerror = False
           ' F2;13 goes with no payment fields; a nonzero result cancels, sets PFNerror and
           ' returns the initial False.
           cmd = "F2" & ";" & 13
           result = SendCommand(cmd, vout)
           If result <> 0 Then
               QUO_CancelTR()
               PFNerror = True
               Exit Function
           End If
           cmd = "U5;1"
           result = SendCommand(cmd, vout)
           Dim f2 As Integer
           For f2 = 0 To 9
               cmd = "U9;" & f2 & ";0;" & """" & """"
               result = SendCommand(cmd, vout)
           Next
           cmd = "U5;1"
           result = SendCommand(cmd, vout)
           If PFNerror = False Then
               Return True
           Else
               Return False
           End If
       Catch ex As Exception
           ' Unlike QUO_Legal, this Catch does not query printer status before cancelling.
           QUO_CancelTR()
           MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
           Return False
       End Try
   End Function
   ''' <summary>
   ''' Prints a text copy of an invoice: F1;1 starts the document, each line is an F1;3 command with
   ''' quoted text, and F1;2 ends it. Only the starting and ending results are checked. Totals come
   ''' from the caller (SubTotal, bases b1 to b3, exempt be, taxes i1 to i3, MontoApagar) rather
   ''' than from the grid, so they must already agree with the rows.
   ''' </summary>
   Friend Function QUO_cOPIA(ByVal nrft As Integer, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, _
ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, _
ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, _
ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, _
ByVal PedNum As String, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double) As Boolean
       Dim grid As DataGridView = Obji
       Dim vout, vpie, Ncliente As String
       Dim result As Integer, nIva, cmd As String, prd As Double
       vout = Space(1024)
       Dim cmd2 As String = "F1" & ";" & 1
       result = SendCommand(cmd2, vout)
       If result <> 0 Then
           QUO_cOPIA = False
           Exit Function
       End If
       Try
           If clinti <> Nothing Then
               ' "CLIENTE: " adds 9 characters to at most 33 of the name and the result is cut to
               ' 38, so the first line shows at most 29 name characters; the continuation starts
               ' at character 34 and is uppercased.
               cmd = "F1" & ";" & 3 & ";" & """" & Left("CLIENTE: " & Left(clinti, 33), 38) & """"
               result = SendCommand(cmd, vout)
           End If
           If clinti <> Nothing AndAlso clinti.Length > 33 Then
               cmd = "F1" & ";" & 3 & ";" & """" & Mid(UCase(clinti), 34, 38) & """"
               result = SendCommand(cmd, vout)
           End If
           If cii <> Nothing Then
               ' IDpais prefixes the identity and the whole line is cut to 30 characters.
               cmd = "F1" & ";" & 3 & ";" & """" & Left(IDpais.ToString & ": " & cii, 30) & """"
               result = SendCommand(cmd, vout)
           End If
           If diri <> Nothing Then
               cmd = "F1" & ";" & 3 & ";" & """" & Left(diri, 38) & """"
               result = SendCommand(cmd, vout)
           End If
           If diri <> Nothing AndAlso diri.Length > 38 Then
               cmd = "F1" & ";" & 3 & ";" & """" & Mid(diri, 39, 38) & """"
               result = SendCommand(cmd, vout)
           End If
           If tili <> Nothing Then
               cmd = "F1" & ";" & 3 & ";" & """" & Left("Tlf: " & tili, 38) & """"
               result = SendCommand(cmd, vout)
           End If
           ' This line is always sent; with empty mensajeNuevo and PedNum it prints a single
           ' space.
           cmd = "F1" & ";" & 3 & ";" & """" & Left(mensajeNuevo & " " & PedNum, 38) & """"
           result = SendCommand(cmd, vout)
           ' vendedor.Length throws when vendedor is Nothing, which ends in the Catch and cancels.
           If vendedor.Length > 2 Then
               Ncliente = vendedor
               cmd = "F1" & ";" & 3 & ";" & """" & Left("Vendedor: " & Ncliente, 38) & """"
               result = SendCommand(cmd, vout)
           End If
           If Cond_pago Then
               cmd = "F1" & ";" & 3 & ";" & """" & Left("CREDITO, Vence: " & FechaVence, 38) & """"
               result = SendCommand(cmd, vout)
           Else
               cmd = "F1" & ";" & 3 & ";" & """" & "CONTADO " & """"
               result = SendCommand(cmd, vout)
           End If
           cmd = "F1" & ";" & 3 & ";" & """" & "      " & """"
           result = SendCommand(cmd, vout)
           ' The document number is padded to eight digits after 23 spaces: 123 prints as
           ' "00000123".
           cmd = "F1" & ";" & 3 & ";" & """" & "FACTURA: " & Space(23) & Format(nrft, "00000000") & """"
           result = SendCommand(cmd, vout)
           ' The time is read from the clock at print time, not from FechaEmite.
           cmd = "F1" & ";" & 3 & ";" & """" & "FECHA:   " & FechaEmite & Space(23) & Microsoft.VisualBasic.TimeOfDay & """"
           result = SendCommand(cmd, vout)
           Dim Tot_Ref As Double, suNo As Double
           Dim tiva As String, prte As String
           Dim fila As Integer, strCantidad As String, strUM As String
           Dim strPrecio As Double, strDesc As String
           Dim vec As String()
           ' Each row's amount is price times quantity, rounded to two places and right-aligned in
           ' an 11-character field that includes Mone, followed by the tax tag.
           For fila = 0 To grid.Rows.Count - 1
               ' Tax tags follow the label mapping of QUO_Legal but print the rate itself, the
               ' value of Iva1, Iva2 or Iva3 followed by "%", or "(E)" for exempt and unknown
               ' labels.
               If grid.Item(5, fila).Value = "EXENTO" Then
                   tiva = "(E)"
               ElseIf grid.Item(5, fila).Value = "IVA1" Then
                   tiva = Iva1 & "%"
               ElseIf grid.Item(5, fila).Value = "IVA2" Then
                   tiva = Iva2 & "%"
               ElseIf grid.Item(5, fila).Value = "IVA3" Then
                   tiva = Iva3 & "%"
               Else
                   tiva = "(E)"
               End If
               strPrecio = CDbl(grid.Item(3, fila).Value)
               Tot_Ref = CDbl(strPrecio * CDbl(grid.Item(0, fila).Value))
               ' Quantity zero or less prints column 2 as plain text up to 35 characters; quantity
               ' exactly 1 prints one line; any other quantity first prints a "quantity x price"
               ' line with the quantity rounded to three places.
               If CDbl(grid.Item(0, fila).Value) <= 0 Then
                   cmd = "F1" & ";" & 3 & ";" & """" & Left(grid.Item(2, fila).Value, 35) & """"
                   result = SendCommand(cmd, vout)
               ElseIf CDbl(grid.Item(0, fila).Value) = 1 Then
                   ' The description is padded and cut to 25 characters so columns line up as 25 +
                   ' 1 + 11 + 1 plus the tag. For quantity 1 and price 15, Tot_Ref is 15 and the
                   ' amount field is Mone followed by "15", left-padded to 11.
                   cmd = "F1" & ";" & 3 & ";" & """" & Left(Reemp(grid.Item(2, fila).Value.ToString.ToUpper) & Space(25), 25) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(11) & Mone.ToString & Math.Round(Tot_Ref, 2), 11) & " " & tiva & """"
                   result = SendCommand(cmd, vout)
               Else
                   cmd = "F1" & ";" & 3 & ";" & """" & Mone.ToString & Math.Round(CDbl(grid.Item(0, fila).Value), 3) & " x " & Mone.ToString & strPrecio & """"
                   result = SendCommand(cmd, vout)
                   cmd = "F1" & ";" & 3 & ";" & """" & Left(Reemp(grid.Item(2, fila).Value.ToString.ToUpper) & Space(25), 25) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(11) & Mone.ToString & Math.Round(Tot_Ref, 2), 11) & " " & tiva & """"
                   result = SendCommand(cmd, vout)
               End If
           Next
           cmd = "F1" & ";" & 3 & ";" & """" & StrDup(40, "-") & """"
           result = SendCommand(cmd, vout)
           ' Total lines share one layout: a label cut to 27 characters, two spaces and an
           ' 11-character amount, 40 in all. Right(Space(11) & text, 11) pads short values and
           ' keeps only the rightmost 11 characters of longer ones.
           cmd = "F1" & ";" & 3 & ";" & """" & Left("SUBTTL   " & Space(27), 27) & "  " & Right(Space(11) & Mone.ToString & Math.Round(SubTotal, 3), 11) & """"
           result = SendCommand(cmd, vout)
           cmd = "F1" & ";" & 3 & ";" & """" & StrDup(40, "-") & """"
           result = SendCommand(cmd, vout)
           If prdes > 0 Then
               Dim prdesc As String
               prdesc = Format(prdes, "00.00")
               cmd = "F1" & ";" & 3 & ";" & """" & Left("DESCUENTO " & prdesc & Space(27), 27) & "  " & Right(Space(11) & Mone.ToString & Math.Round(Tot_Desc, 3), 11) & """"
               result = SendCommand(cmd, vout)
           End If
           ' The service line needs both a positive percentage and a positive amount.
           If prRec > 0 And Tot_Recargo > 0 Then
               Dim prrecs As String
               prrecs = Format(prRec, "00.00")
               cmd = "F1" & ";" & 3 & ";" & """" & Left("SERVICIO " & prrecs & Space(27), 27) & "  " & Right(Space(11) & Mone.ToString & Math.Round(Tot_Recargo, 3), 11) & """"
               result = SendCommand(cmd, vout)
           End If
           ' Base and tax lines print only for rates whose base is positive; bases use Format with
           ' grouping while tax amounts go through My_Formati.
           If be > 0 Then
               cmd = "F1" & ";" & 3 & ";" & """" & Left("TOTAL EXENTO   " & Space(27), 27) & "  " & Right(Space(11) & Format(be, "#,##0.00"), 11) & """"
               result = SendCommand(cmd, vout)
           End If
           If b1 > 0 Then
               cmd = "F1" & ";" & 3 & ";" & """" & Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(27), 27) & "  " & Right(Space(11) & Format(b1, "#,##0.00"), 11) & """"
               result = SendCommand(cmd, vout)
               cmd = "F1" & ";" & 3 & ";" & """" & Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(27), 27) & "  " & Right(Space(11) & My_Formati(i1, "#,##0.00", 0), 11) & """"
               result = SendCommand(cmd, vout)
           End If
           If b2 > 0 Then
               cmd = "F1" & ";" & 3 & ";" & """" & Left("BI G (" & Format(Iva2, "00.00") & "%)" & Space(27), 27) & "  " & Right(Space(11) & Format(b2, "#,##0.00"), 11) & """"
               result = SendCommand(cmd, vout)
               cmd = "F1" & ";" & 3 & ";" & """" & Left("IVA G (" & Format(Iva2, "00.00") & "%)" & Space(27), 27) & "  " & Right(Space(11) & My_Formati(i2, "#,##0.00", 0), 11) & """"
               result = SendCommand(cmd, vout)
           End If
           If b3 > 0 Then
               cmd = "F1" & ";" & 3 & ";" & """" & Left("BI G (" & Format(Iva3, "00.00") & "%)" & Space(27), 27) & "  " & Right(Space(11) & Format(b3, "#,##0.00"), 11) & """"
               result = SendCommand(cmd, vout)
               cmd = "F1" & ";" & 3 & ";" & """" & Left("IVA G (" & Format(Iva3, "00.00") & "%)" & Space(27), 27) & "  " & Right(Space(11) & My_Formati(i3, "#,##0.00", 0), 11) & """"
               result = SendCommand(cmd, vout)
           End If
           cmd = "F1" & ";" & 3 & ";" & """" & StrDup(40, "-") & """"
           result = SendCommand(cmd, vout)
           cmd = "F1" & ";" & 3 & ";" & """" & Left("TOTAL      " & Space(27), 27) & "  " & Right(Space(11) & Mone.ToString & Mone.ToString & Math.Round(MontoApagar, 2), 11) & """"
           result = SendCommand(cmd, vout)
           cmd = "F1" & ";" & 3 & ";" & """" & StrDup(40, "-") & """"
           result = SendCommand(cmd, vout)
           cmd = "F1" & ";" & 3 & ";" & """" & "  " & """"
           result = SendCommand(cmd, vout)
           cmd = "F1" & ";" & 3 & ";" & """" & "Fecha           " & """"
           result = SendCommand(cmd, vout)
           ' The ending F1;2 result decides the return value; on failure QUO_Cut is sent and False
           ' returned.
           cmd = "F1" & ";" & 2 & ";"
           result = SendCommand(cmd, vout)
           If result = 0 Then
               Return True
           Else
               QUO_Cut()
               Return False
           End If
       Catch ex As Exception
           ' Exceptions, such as a grid value that CDbl cannot convert, send QUO_CancelTR and
           ' return False.
           QUO_CancelTR()
           Return False
       End Try
   End Function
   ''' <summary>
   ''' Same layout and checks as QUO_cOPIA, headed "NOTA DE CREDITO" instead of "FACTURA", with two
   ''' extra lines for nota1 and nota2 after the date line.
   ''' </summary>
   Friend Function QUO_NCcOPIA(ByVal nrft As Integer, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, _
   ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, _
   ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, _
   ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, _
   ByVal PedNum As String, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal MWORD As String) As Boolean
       Dim grid As DataGridView = Obji
       Dim archi1 As New System.Text.StringBuilder
       Dim vout, vpie, Ncliente, args As String

       Dim result As Integer, nIva, cmd As String, prd As Double
       vout = Space(1024)
       Dim cmd2 As String = "F1" & ";" & 1
       result = SendCommand(cmd2, vout)
       If result <> 0 Then
           QUO_NCcOPIA = False
           Exit Function
       End If
       Try
           If clinti <> Nothing Then
               cmd = "F1" & ";" & 3 & ";" & """" & Left("CLIENTE: " & Left(clinti, 33), 38) & """"
               result = SendCommand(cmd, vout)
           End If
           If clinti <> Nothing AndAlso clinti.Length > 33 Then
               cmd = "F1" & ";" & 3 & ";" & """" & Mid(UCase(clinti), 34, 38) & """"
               result = SendCommand(cmd, vout)
           End If
           If cii <> Nothing Then
               cmd = "F1" & ";" & 3 & ";" & """" & Left(IDpais.ToString & ": " & cii, 30) & """"
               result = SendCommand(cmd, vout)
           End If
           If diri <> Nothing Then
               cmd = "F1" & ";" & 3 & ";" & """" & Left(diri, 38) & """"
               result = SendCommand(cmd, vout)
           End If
           If diri <> Nothing AndAlso diri.Length > 38 Then
               cmd = "F1" & ";" & 3 & ";" & """" & Mid(diri, 39, 38) & """"
               result = SendCommand(cmd, vout)
           End If
           If tili <> Nothing Then
               cmd = "F1" & ";" & 3 & ";" & """" & Left("Tlf: " & tili, 38) & """"
               result = SendCommand(cmd, vout)
           End If
           cmd = "F1" & ";" & 3 & ";" & """" & Left(mensajeNuevo & " " & PedNum, 38) & """"
           result = SendCommand(cmd, vout)
           If vendedor.Length > 2 Then
               Ncliente = vendedor
               cmd = "F1" & ";" & 3 & ";" & """" & Left("Vendedor: " & Ncliente, 38) & """"
               result = SendCommand(cmd, vout)
           End If
           If Cond_pago Then
               cmd = "F1" & ";" & 3 & ";" & """" & Left("CREDITO, Vence: " & FechaVence, 38) & """"
               result = SendCommand(cmd, vout)
           Else
               cmd = "F1" & ";" & 3 & ";" & """" & "CONTADO " & """"
               result = SendCommand(cmd, vout)
           End If
           cmd = "F1" & ";" & 3 & ";" & """" & "      " & """"
           result = SendCommand(cmd, vout)
           cmd = "F1" & ";" & 3 & ";" & """" & "NOTA DE CREDITO: " & Space(23) & Format(nrft, "00000000") & """"
           result = SendCommand(cmd, vout)
           cmd = "F1" & ";" & 3 & ";" & """" & "FECHA:   " & FechaEmite & Space(23) & Microsoft.VisualBasic.TimeOfDay & """"
           result = SendCommand(cmd, vout)
           ' Labels count toward the 30 characters: "Factura a Devolver # " takes 21, leaving 9
           ' for nota1, and "De Fecha:  " takes 11, leaving 19 for nota2.
           cmd = "F1" & ";" & 3 & ";" & """" & Left("Factura a Devolver # " & nota1, 30) & """"
           result = SendCommand(cmd, vout)
           cmd = "F1" & ";" & 3 & ";" & """" & Left("De Fecha:  " & nota2, 30) & """"
           result = SendCommand(cmd, vout)

           Dim Tot_Ref As Double, suNo As Double
           Dim tiva As String, prte As String
           Dim fila As Integer, strCantidad As String, strUM As String
           Dim strPrecio As Double, strDesc As String
           Dim vec As String()
           For fila = 0 To grid.Rows.Count - 1
               If grid.Item(5, fila).Value = "EXENTO" Then
                   tiva = "(E)"
               ElseIf grid.Item(5, fila).Value = "IVA1" Then
                   tiva = Iva1 & "%"
               ElseIf grid.Item(5, fila).Value = "IVA2" Then
                   tiva = Iva2 & "%"
               ElseIf grid.Item(5, fila).Value = "IVA3" Then
                   tiva = Iva3 & "%"
               Else
                   tiva = "(E)"
               End If
               strPrecio = CDbl(grid.Item(3, fila).Value)
               Tot_Ref = CDbl(strPrecio * CDbl(grid.Item(0, fila).Value))
               If CDbl(grid.Item(0, fila).Value) <= 0 Then
                   cmd = "F1" & ";" & 3 & ";" & """" & Left(grid.Item(2, fila).Value, 35) & """"
                   result = SendCommand(cmd, vout)
               ElseIf CDbl(grid.Item(0, fila).Value) = 1 Then
                   cmd = "F1" & ";" & 3 & ";" & """" & Left(Reemp(grid.Item(2, fila).Value.ToString.ToUpper) & Space(25), 25) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(11) & Mone.ToString & Math.Round(Tot_Ref, 2), 11) & " " & tiva & """"
                   result = SendCommand(cmd, vout)
               Else
                   cmd = "F1" & ";" & 3 & ";" & """" & Mone.ToString & Math.Round(CDbl(grid.Item(0, fila).Value), 3) & " x " & Mone.ToString & strPrecio & """"
                   result = SendCommand(cmd, vout)
                   cmd = "F1" & ";" & 3 & ";" & """" & Left(Reemp(grid.Item(2, fila).Value.ToString.ToUpper) & Space(25), 25) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(11) & Mone.ToString & Math.Round(Tot_Ref, 2), 11) & " " & tiva & """"
                   result = SendCommand(cmd, vout)
               End If
           Next
           cmd = "F1" & ";" & 3 & ";" & """" & StrDup(40, "-") & """"
           result = SendCommand(cmd, vout)
           cmd = "F1" & ";" & 3 & ";" & """" & Left("SUBTTL   " & Space(27), 27) & "  " & Right(Space(11) & Mone.ToString & Math.Round(SubTotal, 3), 11) & """"
           result = SendCommand(cmd, vout)
           cmd = "F1" & ";" & 3 & ";" & """" & StrDup(40, "-") & """"
           result = SendCommand(cmd, vout)
           If prdes > 0 Then
               Dim prdesc As String
               prdesc = Format(prdes, "00.00")
               cmd = "F1" & ";" & 3 & ";" & """" & Left("DESCUENTO " & prdesc & Space(27), 27) & "  " & Right(Space(11) & Mone.ToString & Math.Round(Tot_Desc, 3), 11) & """"
               result = SendCommand(cmd, vout)
           End If
           If prRec > 0 And Tot_Recargo > 0 Then
               Dim prrecs As String
               prrecs = Format(prRec, "00.00")
               cmd = "F1" & ";" & 3 & ";" & """" & Left("SERVICIO " & prrecs & Space(27), 27) & "  " & Right(Space(11) & Mone.ToString & Math.Round(Tot_Recargo, 3), 11) & """"
               result = SendCommand(cmd, vout)
           End If
           If be > 0 Then
               cmd = "F1" & ";" & 3 & ";" & """" & Left("TOTAL EXENTO   " & Space(27), 27) & "  " & Right(Space(11) & Format(be, "#,##0.00"), 11) & """"
               result = SendCommand(cmd, vout)
           End If
           If b1 > 0 Then
               cmd = "F1" & ";" & 3 & ";" & """" & Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(27), 27) & "  " & Right(Space(11) & Format(b1, "#,##0.00"), 11) & """"
               result = SendCommand(cmd, vout)
               cmd = "F1" & ";" & 3 & ";" & """" & Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(27), 27) & "  " & Right(Space(11) & My_Formati(i1, "#,##0.00", 0), 11) & """"
               result = SendCommand(cmd, vout)
           End If
           If b2 > 0 Then
               cmd = "F1" & ";" & 3 & ";" & """" & Left("BI G (" & Format(Iva2, "00.00") & "%)" & Space(27), 27) & "  " & Right(Space(11) & Format(b2, "#,##0.00"), 11) & """"
               result = SendCommand(cmd, vout)
               cmd = "F1" & ";" & 3 & ";" & """" & Left("IVA G (" & Format(Iva2, "00.00") & "%)" & Space(27), 27) & "  " & Right(Space(11) & My_Formati(i2, "#,##0.00", 0), 11) & """"
               result = SendCommand(cmd, vout)
           End If
           If b3 > 0 Then
               cmd = "F1" & ";" & 3 & ";" & """" & Left("BI G (" & Format(Iva3, "00.00") & "%)" & Space(27), 27) & "  " & Right(Space(11) & Format(b3, "#,##0.00"), 11) & """"
               result = SendCommand(cmd, vout)
               cmd = "F1" & ";" & 3 & ";" & """" & Left("IVA G (" & Format(Iva3, "00.00") & "%)" & Space(27), 27) & "  " & Right(Space(11) & My_Formati(i3, "#,##0.00", 0), 11) & """"
               result = SendCommand(cmd, vout)
           End If
           cmd = "F1" & ";" & 3 & ";" & """" & StrDup(40, "-") & """"
           result = SendCommand(cmd, vout)
           cmd = "F1" & ";" & 3 & ";" & """" & Left("TOTAL      " & Space(27), 27) & "  " & Right(Space(11) & Mone.ToString & Mone.ToString & Math.Round(MontoApagar, 2), 11) & """"
           result = SendCommand(cmd, vout)
           cmd = "F1" & ";" & 3 & ";" & """" & StrDup(40, "-") & """"
           result = SendCommand(cmd, vout)
           cmd = "F1" & ";" & 3 & ";" & """" & "  " & """"
           result = SendCommand(cmd, vout)
           cmd = "F1" & ";" & 3 & ";" & """" & "Fecha           " & """"
           result = SendCommand(cmd, vout)
           cmd = "F1" & ";" & 2 & ";"
           result = SendCommand(cmd, vout)
           If result = 0 Then
               Return True
           Else
               QUO_Cut()
               Return False
           End If
       Catch ex As Exception
           QUO_CancelTR()
           Return False
       End Try
   End Function
   ''' <summary>
   ''' Sends an F3 request for the range zeta1 to zeta2: subcommand 3 when cmdoRDEN is exactly "MF",
   ''' 5 for any other value. The range values go as given, and True means SendCommand returned 0.
   ''' </summary>
   Public Function QUO_Report_NuZeta(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean
       Dim result As Integer, args, vout As String
       vout = Space(1024)
       If cmdoRDEN = "MF" Then
           args = "F3" & ";" & 3 & ";" & zeta1 & ";" & zeta2
           result = SendCommand(args, vout)
       Else
           args = "F3" & ";" & 5 & ";" & zeta1 & ";" & zeta2
           result = SendCommand(args, vout)
       End If
       If result = 0 Then
           Return True
       Else
           Return False
       End If
   End Function
   ''' <summary>
   ''' Uses the same "MF" switch as QUO_Report_NuZeta, with subcommand 2 instead of 3, after
   ''' rewriting both dates.
   ''' </summary>
   Public Function QUO_Report_fECHas(ByVal lFEcHA1 As String, ByVal lFEcHA2 As String, ByVal cmdoRDEN As String) As Boolean
       ' Slashes and outer spaces are removed, then the first and last two-character pairs swap
       ' around the middle pair: "12/34/56" becomes "123456" and then "563412". An eight-digit
       ' input such as "12/34/5678" gives "78" & "34" & "12", so six characters are sent.
       lFEcHA1 = Trim(Replace(lFEcHA1, "/", ""))
       lFEcHA2 = Trim(Replace(lFEcHA2, "/", ""))
       lFEcHA1 = Right(lFEcHA1, 2) & Mid(lFEcHA1, 3, 2) & Left(lFEcHA1, 2)
       lFEcHA2 = Right(lFEcHA2, 2) & Mid(lFEcHA2, 3, 2) & Left(lFEcHA2, 2)
       Dim result As Integer, args, vout As String
       vout = Space(1024)
       If cmdoRDEN = "MF" Then
           args = "F3" & ";" & 2 & ";" & lFEcHA1 & ";" & lFEcHA2
           result = SendCommand(args, vout)
       Else
           args = "F3" & ";" & 5 & ";" & lFEcHA1 & ";" & lFEcHA2
           result = SendCommand(args, vout)
       End If
       If result = 0 Then
           Return True
       Else
           Return False
       End If
   End Function
   ''' <summary>
   ''' Sends F2;5 and ignores the result, so the callers' failure paths go on as failed whatever
   ''' this command returns.
   ''' </summary>
   Friend Sub QUO_CancelTR()
       Dim result As Integer, cmd, newdata As String
       cmd = "F2" & ";" & 5
       newdata = Space(1024)
       result = SendCommand(cmd, newdata)
   End Sub
   ''' <summary>
   ''' F3;1 with no further field; QUO_CierreX sends the same with a third field of 1.
   ''' </summary>
   Friend Function QUO_CierreZ() As Boolean
       Dim result As Integer, args, vout As String
       vout = Space(1024)
       args = "F3" & ";" & 1
       result = SendCommand(args, vout)
       If result = 0 Then
           Return True
       Else
           Return False
       End If
   End Function
   Friend Function QUO_CierreX() As Boolean
       Dim result As Integer, vout, args As String
       vout = Space(1024)
       args = "F3" & ";" & 1 & ";" & 1
       result = SendCommand(args, vout)
       If result = 0 Then
           Return True
       Else
           Return False
       End If
   End Function
   ''' <summary>
   ''' Sends a bare F0 and reports only whether SendCommand returned 0, without any message, unlike
   ''' QUO_ReadStatus.
   ''' </summary>
   Friend Function QUO_CheckPrinter() As Boolean
       Dim result As Integer, args, vout As String
       vout = Space(1024)
       args = "F0"
       result = SendCommand(args, vout)
       If result = 0 Then
           Return True
       Else
           Return False
       End If
   End Function
   ''' <summary>
   ''' Closes the COM port, then opens whatever PFpuerto selects, leaving the outcome in PFNerror.
   ''' </summary>
   Public Sub QUO_Inicia()
       QUO_Closeport()
       QUO_OpenPort()
   End Sub
   ''' <summary>
   ''' The Boolean is the opposite of QUO_CheckPrinter's: True means the printer returned an error
   ''' code, with a message for known codes, and False means F0 returned 0.
   ''' </summary>
   Public Function QUO_ReadStatus() As Boolean
       Dim result As Integer, vout, args2 As String
       vout = Space(1024)
       args2 = "F0"
       result = SendCommand(args2, vout)
       If result = 0 Then
           Return False
       Else
           ' The Integer result becomes its decimal text to match the string cases in
           ' QUO_StatusErroR.
           Return QUO_StatusErroR(result)
       End If
   End Function
   ''' <summary>
   ''' Maps a printer error code, as text, to a message box and returns True for every code except
   ''' "0". Codes without a case, such as "6", return True with no message, so the return value does
   ''' not tell known from unknown errors.
   ''' </summary>
   Public Function QUO_StatusErroR(ByVal nError As String) As Boolean
       Select Case nError
           Case Is = "0"
               Return False
           Case Is = "1"
               MsgBox("Entrada Invalida", MsgBoxStyle.Exclamation, "Error " & nError)
               Return True
           Case Is = "2"
               MsgBox("Tiempo Invalido", MsgBoxStyle.Exclamation, "Error " & nError)
               Return True
           Case Is = "3"
               MsgBox("Fecha Invalida", MsgBoxStyle.Exclamation, "Error " & nError)
               Return True
           Case Is = "4"
               MsgBox("Articulo Invalido", MsgBoxStyle.Exclamation, "Error " & nError)
               Return True
           Case Is = "5"
               MsgBox("Reporte Desconocido", MsgBoxStyle.Exclamation, "Error " & nError)
               Return True
           ' "31" and "32" share the out-of-paper message.
           Case "31", "32"
               MsgBox("Papel Agotado en equipo ", MsgBoxStyle.Exclamation, "Error " & nError)
               Return True
           Case Is = "129"
               MsgBox("La Memoria Fiscal esta llena ", MsgBoxStyle.Exclamation, "Error " & nError)
               Return True
           Case Is = "132"
               MsgBox("Es Necesario un Reporte Z ", MsgBoxStyle.Exclamation, "Error " & nError)
               Return True
           Case Is = "158"
               MsgBox("Impresora en Desconexión ", MsgBoxStyle.Exclamation, "Error " & nError)
               Return True
           Case Is = "159"
               MsgBox("Ya se ha realizado un Reporte Z, solo se permite uno por día", MsgBoxStyle.Exclamation, "Error " & nError)
               Return True
           Case Else
               Return True
       End Select
   End Function
   ''' <summary>
   ''' Sends one fixed F2;11 command with a quoted text; True on a 0 result.
   ''' </summary>
   Public Function QUO_RJ11() As Boolean
       Dim result As Integer, args, vout As String
       vout = Space(1024)
       args = "F2;11;6;1;""Apertura de Gaveta"""
       result = SendCommand(args, vout)
       If result = 0 Then
           Return True
       Else
           Return False
       End If
   End Function
   ''' <summary>
   ''' Sends F1;4 and reports a 0 result as True.
   ''' </summary>
   Friend Function QUO_Feed() As Boolean
       Dim result As Integer, args, vout As String
       vout = Space(1024)
       args = "F1" & ";" & 4
       result = SendCommand(args, vout)
       If result = 0 Then
           Return True
       Else
           Return False
       End If
   End Function
   ''' <summary>
   ''' Sends F1;5; the text-printing methods send it after a failed F1;2 ending.
   ''' </summary>
   Friend Function QUO_Cut() As Boolean
       Dim result As Integer, args, vout As String
       vout = Space(1024)
       args = "F1" & ";" & 5
       result = SendCommand(args, vout)
       If result = 0 Then
           Return True
       Else
           Return False
       End If
   End Function
   ''' <summary>
   ''' Input IsNumeric refuses, such as an empty string or letters, returns False before any
   ''' command; IsNumeric also accepts forms like "1.5", which are sent unchanged after F1;7;.
   ''' </summary>
   Friend Function QUO_CodeBar(ByVal mildates As String) As Boolean
       Dim result As Integer, args, vout As String
       vout = Space(1024)
       If Not IsNumeric(mildates) Then Return False
       args = "F1;7;" & mildates
       result = SendCommand(args, vout)
       If result = 0 Then
           Return True
       Else
           Return False
       End If
   End Function
   ''' <summary>
   ''' Prints a sheet listing serial numbers per grid row, framed by F1;1 and F1;2 like the other
   ''' text documents. Only rows whose column 10 is not blank appear: a line with quantity and up to
   ''' 30 description characters, then one line per serial with column 7 appended. The heading uses
   ''' the shared NFacturaGeneral, not factNu.
   ''' </summary>
   Friend Function QUO_Hojaseriales(ByVal clinti As String, ByVal cii As String, ByVal factNu As String, ByVal fecholo As DateTime, ByVal dcmto As String, ByVal Obji As Object) As Boolean
       Dim grid As DataGridView = Obji
       Dim result As Integer, vout As String, args As String
       ' Any error message from QUO_ReadStatus is shown, but its Boolean lands in the Integer
       ' result and is overwritten by the next SendCommand, so the sheet proceeds either way.
       result = QUO_ReadStatus()
       vout = Space(1024)
       args = "F1" & ";" & 1
       result = SendCommand(args, vout)
       If result <> 0 Then
           QUO_Hojaseriales = False
           Exit Function
       End If
       Dim sf As String()
       Dim i As Integer
       Dim limseri As Integer
       Try
           args = "F1" & ";" & 3 & ";" & """" & "HOJA DE SERIALES SEGUN FACTURA N. " & NFacturaGeneral & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & " " & """"
           result = SendCommand(args, vout)
           If clinti <> Nothing Then
               ' The prefix plus 31 name characters fits within 40, so the continuation from
               ' character 32 follows with no characters skipped; the continuation is cut to 40.
               args = "F1" & ";" & 3 & ";" & """" & Left("CLIENTE: " & Left(clinti, 31), 40) & """"
               result = SendCommand(args, vout)
           End If
           If clinti <> Nothing AndAlso clinti.Length > 31 Then
               args = "F1" & ";" & 3 & ";" & """" & Mid(UCase(clinti), 32, 40) & """"
               result = SendCommand(args, vout)
           End If
           If cii <> Nothing Then
               args = "F1" & ";" & 3 & ";" & """" & Left(IDpais.ToString & " " & cii, 30) & """"
               result = SendCommand(args, vout)
           End If
           args = "F1" & ";" & 3 & ";" & """" & "----------------------------------------" & """"
           result = SendCommand(args, vout)

           Dim fila As Integer, strCantidad As String, strNom As String, strUM As String
           Dim strPrecio As String, strDesc As String
           Dim dblPrecio, DblVlrFila As Double, ndeptoFis As String, Mdeps As String
           Dim vec As String()
           For fila = 0 To grid.Rows.Count - 1
               ' Trim of an empty or Nothing cell gives an empty string, which equals Nothing, so
               ' such rows print nothing.
               If Trim(grid.Item(10, fila).Value) <> Nothing Then
                   ' The quantity prints as the CDbl value, so a cell of "2.00" shows as 2.
                   args = "F1" & ";" & 3 & ";" & """" & CDbl(grid.Item(0, fila).Value) & "  " & Reemp(Left(grid.Item(2, fila).Value, 30)) & """"
                   result = SendCommand(args, vout)
                   ' Serials are separated by the two characters # and a double quote. Stopping at
                   ' UBound - 1 drops the piece after the last separator: 'A#"B#"' splits into A,
                   ' B and an empty piece, printing A and B. A value with no separator prints no
                   ' serial lines.
                   sf = Split(grid.Item(10, fila).Value, "#""")
                   For i = LBound(sf) To UBound(sf) - 1
                       ' Reemp runs after the 40-character cut here, while the invoice item lines
                       ' apply it before cutting.
                       args = "F1" & ";" & 3 & ";" & """" & Reemp(Left(" S/N: " & sf(i) & " Gtia: " & grid.Item(7, fila).Value, 40)) & """"
                       result = SendCommand(args, vout)
                   Next
               End If
           Next
           args = "F1" & ";" & 3 & ";" & """" & "----------------------------------------" & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "  Fin de Hoja de Seriales " & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 2 & ";"
           result = SendCommand(args, vout)
           If result = 0 Then
               Return True
           Else
               QUO_Cut()
               Return False
           End If
       Catch ex As Exception
           QUO_CancelTR()
           Return False
       End Try
   End Function
   ''' <summary>
   ''' Prints a cashier report from the main and info forms: start and end times and dates from
   ''' their labels, the YoSoy text, one line per info.db1 row, then totals from info.lbltotalventa
   ''' and info.txtcaja.
   ''' </summary>
   Friend Function QUO_Operador() As Boolean
       Dim result As Integer, vout, args As String
       vout = Space(1024)
       args = "F1" & ";" & 1
       result = SendCommand(args, vout)
       If result <> 0 Then
           QUO_Operador = False
           Exit Function
       End If
       Dim f As Integer
       Try
           args = "F1" & ";" & 3 & ";" & """" & "Fecha de Informe: " & main.lblfecaja.Text & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "-----------------------------------------" & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & " INFORME DE OPERADOR DE CAJA " & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "-----------------------------------------" & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "Operador " & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "Hora de Inicio " & info.Label2.Text & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "Hora de Cierre " & main.lblhora.Text & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "Fecha de Inicio " & info.Label4.Text & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "Fecha de cierre " & main.lblfecaja.Text & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "Equipo " & YoSoy & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "-----------------------------------------" & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "Descripción                  Precio      " & """"
           result = SendCommand(args, vout)
           For f = 0 To info.db1.RowCount - 1
               ' Each db1 row shows column 0 cut to 27 characters and column 1 rounded to decTot
               ' places; a cell CDbl cannot convert ends in the Catch.
               args = "F1" & ";" & 3 & ";" & """" & Left(info.db1.Item(0, f).Value, 27) & " " & System.Math.Round(CDbl(info.db1.Item(1, f).Value), decTot) & """"
               result = SendCommand(args, vout)
           Next
           ' Both totals are parsed with CDbl from control text, so a non-numeric label or text
           ' box throws and the report ends through QUO_CancelTR.
           args = "F1" & ";" & 3 & ";" & """" & "Totales                  " & Format(CDbl(info.lbltotalventa.Text), "#,##0.00") & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "Total en Caja            " & Format(CDbl(info.txtcaja.Text), "#,##0.00") & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 2 & ";"
           result = SendCommand(args, vout)
           If result = 0 Then
               Return True
           Else
               QUO_Cut()
               Return False
           End If
       Catch ex As Exception
           QUO_CancelTR()
           Return False
       End Try
   End Function
   ''' <summary>
   ''' eltipo 1 uses F3;8, eltipo 2 returns False, and any other value uses F3;7. desde and hasta
   ''' are compared as numbers. When desde is after hasta the function returns False without a
   ''' command.
   ''' </summary>
   Friend Function QUO_Auditoria(ByVal desde As String, ByVal hasta As String, ByVal eltipo As Short) As Boolean
       Dim result As Integer, args, cmd, vout As String
       If eltipo = 1 Then
           cmd = "F3;8;124;0;"
       ElseIf eltipo = 2 Then
           Return False
       Else
           cmd = "F3;7;140;0;"
       End If
       vout = Space(1024)
       ' Val reads only leading digits: "0012" and "12" both give 12, and an empty bound gives 0.
       ' The bounds are sent as given, not as the numbers Val produced.
       If Val(desde) <= Val(hasta) Then
           args = cmd & desde & ";" & hasta
           result = SendCommand(args, vout)
           If result = 0 Then
               Return True
           Else
               Return False
           End If
       End If
   End Function
   ''' <summary>
   ''' Prints an order slip: a barcode of npedido, then the heading, the date from main.lblfecaja,
   ''' the total n1 with Mone, customer n2, a free line n3 and YoSoy.
   ''' </summary>
   Friend Function QUO_Pedidos(ByVal npedido As String, ByVal n1 As String, ByVal n2 As String, ByVal n3 As String, ByVal n4 As String, _
   ByVal n5 As String, ByVal n6 As String) As Boolean
       Dim result As Integer, vout, args As String
       vout = Space(1024)
       args = "F1" & ";" & 1
       result = SendCommand(args, vout)
       If result <> 0 Then
           QUO_Pedidos = False
           Exit Function
       End If
       Try
           ' The barcode result is not checked, so a non-numeric npedido prints the slip without a
           ' barcode.
           QUO_CodeBar(npedido)
           args = "F1" & ";" & 3 & ";" & """" & "   P E D I D O   #: " & npedido & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "                       " & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "   Fecha de Pedido: " & main.lblfecaja.Text & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "   Total " & Mone.ToString & " " & n1 & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "   Cliente: " & n2 & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "   " & n3 & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "   " & YoSoy & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 2 & ";"
           result = SendCommand(args, vout)
           If result = 0 Then
               Return True
           Else
               QUO_Cut()
               Return False
           End If
       Catch ex As Exception
           QUO_CancelTR()
           Return False
       End Try
   End Function
   ''' <summary>
   ''' Prints a receipt from one tab-separated string. By index: 0 follows "Por concepto de:", 1 is
   ''' the ID, 2 the payer line, 3 follows "Rif:", 4 the document number, 5 the initial total, 6 its
   ''' date, 8 the amount paid, 9 the payment form; 7 minus 8 gives the debt line. Fewer than ten
   ''' fields throws on the first missing index and ends in the Catch.
   ''' </summary>
   Friend Function QUO_ReciboPago(ByVal detmon As String) As Boolean
       Dim result As Integer, vout, args, sedc(12) As String
       Dim horte As Double, horte2 As Double
       vout = Space(1024)
       args = "F1" & ";" & 1
       result = SendCommand(args, vout)
       If result <> 0 Then
           QUO_ReciboPago = False
           Exit Function
       End If
       Try
           ' An empty or Nothing detmon sends QUO_CancelTR and leaves with the default False,
           ' after F1;1 has already been sent.
           If detmon = Nothing Then QUO_CancelTR() : Exit Function
           ' Split replaces the 13-element array declared above, so that size has no bearing on
           ' which indexes exist.
           sedc = Split(detmon, Chr(9))
           args = "F1" & ";" & 3 & ";" & """" & "             Fecha: " & main.lblfecaja.Text & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "--------------------------------------------" & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "                   RECIBO" & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "--------------------------------------------" & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "_                       " & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "   Hemos recibido de:  " & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & Left(sedc(2).ToUpper, 40) & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & Left("Rif: " & sedc(3).ToUpper & "  ID " & sedc(1), 40) & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "_                       " & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & Left("Por concepto de: " & sedc(0).ToUpper, 40) & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & Left("Documento #: " & sedc(4).ToUpper & " Por " & Mone.ToString & " " & sedc(8), 40) & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & Left("Total Inicial : " & Mone.ToString & sedc(5).ToUpper & ", De fecha: " & sedc(6), 40) & """"
           result = SendCommand(args, vout)
           ' The debt line prints only when field 7 is numeric; field 8 counts as 0 when not
           ' numeric. Example: 100 and 30 print 70, rounded to decTot places.
           If IsNumeric(sedc(7)) Then
               horte = CDbl(sedc(7))
               If IsNumeric(sedc(8)) Then horte2 = CDbl(sedc(8)) Else horte2 = 0.0
               args = "F1" & ";" & 3 & ";" & """" & Left("Deuda Actual " & Mone.ToString & " " & System.Math.Round((horte - horte2), decTot), 40) & """"
               result = SendCommand(args, vout)
           End If
           args = "F1" & ";" & 3 & ";" & """" & "_                       " & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & Left("Forma de Pago: " & sedc(9).ToUpper, 40) & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "_                       " & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "Firma                 " & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "Fecha           " & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 2 & ";"
           result = SendCommand(args, vout)
           If result = 0 Then
               Return True
           Else
               QUO_Cut()
               Return False
           End If
       Catch ex As Exception
           QUO_CancelTR()
           Return False
       End Try
   End Function
   ''' <summary>
   ''' Produces the same receipt as QUO_ReciboPago line for line, with the same field layout and
   ''' failure handling.
   ''' </summary>
   Friend Function QUO_ReciboPos(ByVal detmon As String) As Boolean
       Dim result As Integer, vout, args, sedc(12) As String
       Dim horte As Double, horte2 As Double
       vout = Space(1024)
       args = "F1" & ";" & 1
       result = SendCommand(args, vout)
       If result <> 0 Then
           QUO_ReciboPos = False
           Exit Function
       End If
       Try
           If detmon = Nothing Then QUO_CancelTR() : Exit Function
           sedc = Split(detmon, Chr(9))
           args = "F1" & ";" & 3 & ";" & """" & "             Fecha: " & main.lblfecaja.Text & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "--------------------------------------------" & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "                   RECIBO" & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "--------------------------------------------" & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "_                       " & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "   Hemos recibido de:  " & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & Left(sedc(2).ToUpper, 40) & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & Left("Rif: " & sedc(3).ToUpper & "  ID " & sedc(1), 40) & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "_                       " & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & Left("Por concepto de: " & sedc(0).ToUpper, 40) & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & Left("Documento #: " & sedc(4).ToUpper & " Por " & Mone.ToString & " " & sedc(8), 40) & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & Left("Total Inicial : " & Mone.ToString & sedc(5).ToUpper & ", De fecha: " & sedc(6), 40) & """"
           result = SendCommand(args, vout)
           If IsNumeric(sedc(7)) Then
               horte = CDbl(sedc(7))
               If IsNumeric(sedc(8)) Then horte2 = CDbl(sedc(8)) Else horte2 = 0.0
               args = "F1" & ";" & 3 & ";" & """" & Left("Deuda Actual " & Mone.ToString & " " & System.Math.Round((horte - horte2), decTot), 40) & """"
               result = SendCommand(args, vout)
           End If
           args = "F1" & ";" & 3 & ";" & """" & "_                       " & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & Left("Forma de Pago: " & sedc(9).ToUpper, 40) & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "_                       " & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "Firma                 " & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 3 & ";" & """" & "Fecha           " & """"
           result = SendCommand(args, vout)
           args = "F1" & ";" & 2 & ";"
           result = SendCommand(args, vout)
           If result = 0 Then
               Return True
           Else
               QUO_Cut()
               Return False
           End If
       Catch ex As Exception
           QUO_CancelTR()
           Return False
       End Try
   End Function
   ''' <summary>
   ''' Prints a document at a line width of isizes, headed "P R E S U P U E S T O" when PCS is False
   ''' or "DETALLE DE CUENTA" when True. Priced lines split the width into isizes - 18 text
   ''' characters, one space and a 17-character right-aligned amount: at isizes 40 that is 22 + 1 +
   ''' 17. With PCS True item lines carry no amounts and all total lines are skipped. An isizes
   ''' below 18 gives Left a negative length, which throws into the Catch.
   ''' </summary>
   Friend Function QUO_Preliminar(ByVal MesOx As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal b1 As Double, ByVal SubEx As Double, ByVal i1a As Double, _
   ByVal TTotal As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, _
   ByVal FechaEmite As String, ByVal PCS As Boolean, ByVal isizes As Integer) As Boolean
       Dim grid As DataGridView = Obji
       Dim result As Integer, vout, args2 As String
       vout = Space(1024)
       args2 = "F1" & ";" & 1
       result = SendCommand(args2, vout)
       If result <> 0 Then
           QUO_Preliminar = False
           Exit Function
       End If
       Try
           If PCS = False Then
               args2 = "F1" & ";" & 3 & ";" & """" & Left("P R E S U P U E S T O", isizes) & """"
               result = SendCommand(args2, vout)
           Else
               args2 = "F1" & ";" & 3 & ";" & """" & Left("DETALLE DE CUENTA ", isizes) & """"
               result = SendCommand(args2, vout)
           End If
           args2 = "F1" & ";" & 3 & ";" & """" & Left(MesOx, isizes) & """"
           result = SendCommand(args2, vout)
           args2 = "F1" & ";" & 3 & ";" & """" & StrDup(isizes, "-") & """"
           result = SendCommand(args2, vout)
           args2 = "F1" & ";" & 3 & ";" & """" & StrDup(isizes, "-") & """"
           result = SendCommand(args2, vout)
           Dim fila As Integer, strUM As String, tiva As String, prte As String
           Dim Tot_Ref As Double, suNo As Double
           For fila = 0 To grid.Rows.Count - 1
               If CDbl(grid.Item(0, fila).Value) <= 0 Then
                   args2 = "F1" & ";" & 3 & ";" & """" & Left(grid.Item(2, fila).Value, isizes) & """"
                   result = SendCommand(args2, vout)
               Else
                   If PCS = False Then
                       ' The amount comes from column 4, not the unit price in column 3, formatted
                       ' with grouping and two decimals.
                       args2 = "F1" & ";" & 3 & ";" & """" & Left(CStr(grid.Item(0, fila).Value & " " & grid.Item(2, fila).Value & Space(isizes)), isizes - 18) & " " & Right(Microsoft.VisualBasic.Space(17) & Mone.ToString & Format(CDbl(grid.Item(4, fila).Value), "#,##0.00"), 17) & """"
                       result = SendCommand(args2, vout)
                   Else
                       args2 = "F1" & ";" & 3 & ";" & """" & Left(CStr(grid.Item(0, fila).Value & " " & grid.Item(2, fila).Value), isizes) & """"
                       result = SendCommand(args2, vout)
                   End If
               End If
           Next
           args2 = "F1" & ";" & 3 & ";" & """" & StrDup(isizes, "-") & """"
           result = SendCommand(args2, vout)
           If PCS = False Then
               args2 = "F1" & ";" & 3 & ";" & """" & Left(CStr("SUBTTL " & Space(isizes)), isizes - 18) & " " & Right(Microsoft.VisualBasic.Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17) & """"
               result = SendCommand(args2, vout)
               If prRec > 0 Then
                   Dim prrecs As String
                   prrecs = Format(prRec, "00.00")
                   args2 = "F1" & ";" & 3 & ";" & """" & Left("SERVICIO " & prrecs & " % " & Space(isizes), isizes - 18) & " " & Right(Microsoft.VisualBasic.Space(17) & Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17) & """"
                   result = SendCommand(args2, vout)
               End If
               ' This line prints only when MyCodeCountry equals 170 and Tot_imp4 is positive.
               If MyCodeCountry = 170 Then
                   If Tot_imp4 > 0 Then
                       Dim otiva2 As String
                       otiva2 = Format(TporOtrIva, "00.00")
                       args2 = "F1" & ";" & 3 & ";" & """" & Left(" IM NAC CONS " & otiva2 & " % " & Space(isizes), isizes - 18) & " " & Right(Microsoft.VisualBasic.Space(17) & Mone.ToString & Format(Tot_imp4, "#,##0.00"), 17) & """"
                       result = SendCommand(args2, vout)
                   End If
               End If
               ' The base line shows SubTotal under the Iva1 label, with i1a as the tax, whenever
               ' SubTotal is positive.
               If SubTotal > 0 Then
                   args2 = "F1" & ";" & 3 & ";" & """" & Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Microsoft.VisualBasic.Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17) & """"
                   result = SendCommand(args2, vout)
                   args2 = "F1" & ";" & 3 & ";" & """" & Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Microsoft.VisualBasic.Space(17) & Mone.ToString & My_Formati(i1a, "#,##0.00", 0), 17) & """"
                   result = SendCommand(args2, vout)
               End If
               If SubEx > 0 Then
                   args2 = "F1" & ";" & 3 & ";" & """" & Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Microsoft.VisualBasic.Space(17) & Mone.ToString & Format(SubEx, "#,##0.00"), 17) & """"
                   result = SendCommand(args2, vout)
               End If

               'Pinto el total
               args2 = "F1" & ";" & 3 & ";" & """" & Left("TOTAL " & Space(isizes), isizes - 18) & " " & Right(Microsoft.VisualBasic.Space(17) & Mone.ToString & Format(TTotal, "#,##0.00"), 17) & """"
               result = SendCommand(args2, vout)
               args2 = "F1" & ";" & 3 & ";" & """" & StrDup(isizes, "-") & """"
               result = SendCommand(args2, vout)
           End If
           args2 = "F1" & ";" & 3 & ";" & """" & " No valido como factura " & """"
           result = SendCommand(args2, vout)
           ' "Cliente " is 8 characters followed by isizes - 9 underscores, one short of isizes.
           args2 = "F1" & ";" & 3 & ";" & """" & "Cliente " & StrDup(isizes - 9, "_") & """"
           result = SendCommand(args2, vout)
           ' The underscore run shrinks as IDpais grows, so the line is isizes characters long.
           args2 = "F1" & ";" & 3 & ";" & """" & IDpais.ToString & " " & StrDup(isizes - (IDpais.Length + 1), "_") & """"
           result = SendCommand(args2, vout)
           args2 = "F1" & ";" & 3 & ";" & """" & "  " & """"
           result = SendCommand(args2, vout)
           ' mensajePre prints only when longer than one character, cut to isizes.
           If mensajePre.Length > 1 Then
               args2 = "F1" & ";" & 3 & ";" & """" & Left(mensajePre.ToString, isizes) & """"
               result = SendCommand(args2, vout)
           End If
           args2 = "F1" & ";" & 2 & ";"
           result = SendCommand(args2, vout)
           If result = 0 Then
               Return True
           Else
               QUO_Cut()
               Return False
           End If
       Catch ex As Exception
           QUO_CancelTR()
           Return False
       End Try
   End Function
   ''' <summary>
   ''' Prints a delivery slip at width isizes from detalles split on "|": field 0 after "Recibe: ",
   ''' field 2 after "Despachar en: " and field 3 after "Despachado por: ". Fewer than four fields
   ''' throws into the Catch.
   ''' </summary>
   Friend Function QUO_Delivery(ByVal detalles As String, ByVal Obji As Object, ByVal Totalapagar As Double, ByVal fechaemite As String, ByVal isizes As Integer) As Boolean
       Dim grid As DataGridView = Obji
       Dim result As Integer, vout, args2 As String
       Dim strcin() As String, i As Integer, resul1 As String()
       vout = Space(1024)
       args2 = "F1" & ";" & 1
       result = SendCommand(args2, vout)
       If result <> 0 Then
           QUO_Delivery = False
           Exit Function
       End If
       Try
           strcin = Split(detalles, "|")
           args2 = "F1" & ";" & 3 & ";" & """" & Left(":: DELIVERY - DESPACHO A DOMICILIO ::", isizes) & """"
           result = SendCommand(args2, vout)
           args2 = "F1" & ";" & 3 & ";" & """" & StrDup(isizes, "-") & """"
           result = SendCommand(args2, vout)
           args2 = "F1" & ";" & 3 & ";" & """" & Left(" Fecha: " & fechaemite, isizes) & """"
           result = SendCommand(args2, vout)
           ' The "hh:mm tt" pattern gives a 12-hour time with the culture's AM or PM designator.
           args2 = "F1" & ";" & 3 & ";" & """" & Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes) & """"
           result = SendCommand(args2, vout)
           args2 = "F1" & ";" & 3 & ";" & """" & Left("Recibe: " & strcin(0), isizes) & """"
           result = SendCommand(args2, vout)
           ' The first line holds isizes - 8 characters of field 0 after the 8-character label;
           ' the rest, from character isizes - 7, goes on one more line of up to isizes. At isizes
           ' 40 that is 32 characters, then characters 33 to 72.
           If strcin(0).Length > isizes - 8 Then
               args2 = "F1" & ";" & 3 & ";" & """" & Mid(strcin(0), isizes - 7, isizes) & """"
               result = SendCommand(args2, vout)
           End If
           args2 = "F1" & ";" & 3 & ";" & """" & Left("Despachar en: " & strcin(2), isizes) & """"
           result = SendCommand(args2, vout)
           ' Field 2 can take three lines: isizes - 14 characters after the label, then up to
           ' isizes from character isizes - 13, then from character 2 * isizes - 13. At isizes 40
           ' that is characters 1 to 26, 27 to 66, then 67 onward up to 40 more.
           If strcin(2).Length > isizes - 14 Then
               args2 = "F1" & ";" & 3 & ";" & """" & Mid(strcin(2), isizes - 13, isizes) & """"
               result = SendCommand(args2, vout)
           End If
           If strcin(2).Length > isizes - 14 + isizes Then
               args2 = "F1" & ";" & 3 & ";" & """" & Mid(strcin(2), isizes - 14 + isizes + 1, isizes) & """"
               result = SendCommand(args2, vout)
           End If
           args2 = "F1" & ";" & 3 & ";" & """" & StrDup(isizes, "-") & """"
           result = SendCommand(args2, vout)
           args2 = "F1" & ";" & 3 & ";" & """" & Left("[- Productos Despachados en Pedido -]", isizes) & """"
           result = SendCommand(args2, vout)
           args2 = "F1" & ";" & 3 & ";" & """" & StrDup(isizes, "-") & """"
           result = SendCommand(args2, vout)
           Dim fila As Integer, strCantidad As String, strNom As String, strUM As String
           Dim vec As String()
           For fila = 0 To grid.Rows.Count - 1
               ' Each item line joins column 0 and column 2 with a dash, cut to isizes.
               args2 = "F1" & ";" & 3 & ";" & """" & Left(CStr(grid.Item(0, fila).Value & "-" & grid.Item(2, fila).Value & Space(isizes - 14)), isizes) & """"
               result = SendCommand(args2, vout)
               ' Columns 12 to 14 each hold text split on "|"; only the part after the first "|"
               ' prints, behind "*** ". A non-empty value without "|" throws on index 1 and
               ' cancels the slip.
               If grid.Item(12, fila).Value <> "" Then
                   Dim ZZ7 As String()
                   ZZ7 = Split(grid.Item(12, fila).Value, "|")
                   args2 = "F1" & ";" & 3 & ";" & """" & "*** " & Left(ZZ7(1), isizes) & """"
                   result = SendCommand(args2, vout)
               End If
               If grid.Item(13, fila).Value <> "" Then
                   Dim ZZ7 As String()
                   ZZ7 = Split(grid.Item(13, fila).Value, "|")
                   args2 = "F1" & ";" & 3 & ";" & """" & "*** " & Left(ZZ7(1), isizes) & """"
                   result = SendCommand(args2, vout)
               End If
               If grid.Item(14, fila).Value <> "" Then
                   Dim ZZ7 As String()
                   ZZ7 = Split(grid.Item(14, fila).Value, "|")
                   args2 = "F1" & ";" & 3 & ";" & """" & "*** " & Left(ZZ7(1), isizes) & """"
                   result = SendCommand(args2, vout)
               End If

           Next
           args2 = "F1" & ";" & 3 & ";" & """" & StrDup(isizes, "-") & """"
           result = SendCommand(args2, vout)
           args2 = "F1" & ";" & 3 & ";" & """" & Left("Total Pedido " & Mone.ToString & " " & Totalapagar, isizes) & """"
           result = SendCommand(args2, vout)
           ' "Costo del Despacho " is 19 characters, then Mone and isizes - 24 underscores, all
           ' cut to isizes; an isizes below 24 makes StrDup throw.
           args2 = "F1" & ";" & 3 & ";" & """" & Left("Costo del Despacho " & Mone.ToString & StrDup(isizes - 24, "_"), isizes) & """"
           result = SendCommand(args2, vout)
           args2 = "F1" & ";" & 3 & ";" & """" & Left("Despachado por: " & strcin(3).ToUpper, isizes) & """"
           result = SendCommand(args2, vout)
           args2 = "F1" & ";" & 3 & ";" & """" & "  " & """"
           result = SendCommand(args2, vout)
           args2 = "F1" & ";" & 2 & ";"
           result = SendCommand(args2, vout)
           If result = 0 Then
               Return True
           Else
               QUO_Cut()
               Return False
           End If
       Catch ex As Exception
           QUO_CancelTR()
           Return False
       End Try
   End Function
   ''' <summary>
   ''' Prints a tip slip: fixed heading, date, 12-hour time, recipient nmeson, the amount with Mone
   ''' and the document number ndoc, each line cut to isizes. F1;1 starts it and F1;2 ends it, with
   ''' QUO_Cut on a failed end.
   ''' </summary>
   Friend Function QUO_Propina(ByVal nmeson As String, ByVal Totalpropina As Double, ByVal fechaemite As String, ByVal ndoc As String, ByVal isizes As Integer) As Boolean
       Dim result As Integer, vout, args2 As String
       vout = Space(1024)
       args2 = "F1" & ";" & 1
       result = SendCommand(args2, vout)
       If result <> 0 Then
           QUO_Propina = False
           Exit Function
       End If
       Try

           args2 = "F1" & ";" & 3 & ";" & """" & Left(":: RECIBI PROPINA ::", isizes) & """"
           result = SendCommand(args2, vout)
           args2 = "F1" & ";" & 3 & ";" & """" & StrDup(isizes, "-") & """"
           result = SendCommand(args2, vout)
           args2 = "F1" & ";" & 3 & ";" & """" & Left(" Fecha: " & fechaemite, isizes) & """"
           result = SendCommand(args2, vout)
           args2 = "F1" & ";" & 3 & ";" & """" & Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes) & """"
           result = SendCommand(args2, vout)
           args2 = "F1" & ";" & 3 & ";" & """" & Left("Recibe: " & nmeson, isizes) & """"
           result = SendCommand(args2, vout)
           args2 = "F1" & ";" & 3 & ";" & """" & StrDup(isizes, "-") & """"
           result = SendCommand(args2, vout)
           args2 = "F1" & ";" & 3 & ";" & """" & Left("Total Propina " & Mone.ToString & " " & CDbl(Totalpropina), isizes) & """"
           result = SendCommand(args2, vout)
           args2 = "F1" & ";" & 3 & ";" & """" & Left("Por documento # " & ndoc, isizes) & """"
           result = SendCommand(args2, vout)
           args2 = "F1" & ";" & 3 & ";" & """" & "  " & """"
           result = SendCommand(args2, vout)
           args2 = "F1" & ";" & 2 & ";"
           result = SendCommand(args2, vout)
           If result = 0 Then
               Return True
           Else
               QUO_Cut()
               Return False
           End If
       Catch ex As Exception
           QUO_CancelTR()
           Return False
       End Try
   End Function
End Class
