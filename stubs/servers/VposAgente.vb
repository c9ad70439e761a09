' Stand-in for the card-terminal agent that JalvaFen's Vpos_msEnlace and InstaPago_msEnlace call
' (POST http://localhost:8085/vpos/metodo, a JSON object with "accion" and its fields). There is no
' card terminal: a purchase with a valid amount is approved, numbered and journalled in
' vpos/transacciones.txt, with its voucher laid where the program reads it (C:\voucher\ in the
' program's folder); annulments, pre-closings, closings and reprints answer from that journal.
' Every reply carries the 30 fields in the order the program reads them.
Module VposAgente

    Private ReadOnly Campos As String() = {"codRespuesta", "mensajeRespuesta", "nombreVoucher", "numSeq", "numeroTarjeta", "cedula",
        "montoTransaccion", "montoAvance", "montoServicios", "montoServiciosAprobado", "tipoCuenta", "tipoTarjeta", "fechaExpiracion",
        "existeCopiaVoucher", "fechaTransaccion", "horaTransaccion", "terminalVirtual", "tipoTransaccion", "numeroAutorizacion",
        "codigoAfiliacion", "tid", "numeroReferencia", "nombreAutorizador", "codigoAdquiriente", "numeroLote", "tipoProducto",
        "bancoEmisorCheque", "numeroCuenta", "numeroCheque", "archivoCierre"}
    Private ReadOnly Compras As String() = {"tarjeta", "tecladoAbierto", "cheque", "preautorizacionCompletitud", "consumoAjuste",
        "compraServicio", "servicio", "avanceEfectivo", "avanceRetiro"}
    Private ReadOnly Cerrojo As New Object

    Friend Sub Atender(ByVal c As HttpListenerContext)
        Dim f As New Dictionary(Of String, String)
        For Each m As RegularExpressions.Match In RegularExpressions.Regex.Matches(Cuerpo(c), """(\w+)""\s*:\s*""?([^"",}]*)")
            f(m.Groups(1).Value) = m.Groups(2).Value
        Next
        Dim r As Dictionary(Of String, String)
        SyncLock Cerrojo
            r = Procesar(f)
        End SyncLock
        Dim json As New List(Of String)
        For Each campo As String In Campos
            Dim v As String = If(r.ContainsKey(campo), r(campo), "")
            If campo = "numSeq" Then
                json.Add("""numSeq"":" & Val(v))
            ElseIf campo = "existeCopiaVoucher" Then
                json.Add("""existeCopiaVoucher"":" & If(r.ContainsKey("nombreVoucher"), "true", "false"))
            Else
                json.Add("""" & campo & """:""" & v.Replace("\", "\\") & """")
            End If
        Next
        Responder(c, 200, "{" & String.Join(",", json) & "}", "application/json")
    End Sub

    ''' <summary>
    ''' One journal line a movement: numSeq|accion|monto|avance|cedula|lote|fecha hora|voucher|numSeq anulado.
    ''' </summary>
    Private Function Procesar(ByVal f As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim accion As String = Valor(f, "accion")
        Dim diario As String = Path.Combine(Datos, "vpos", "transacciones.txt")
        Dim cierres As String = Path.Combine(Datos, "vpos", "cierres.txt")
        Directory.CreateDirectory(Path.GetDirectoryName(diario))
        Dim movs As List(Of String()) = Lineas(diario)
        Dim lote As Integer = Lineas(cierres).Count + 1
        Dim r As New Dictionary(Of String, String) From {{"tipoTransaccion", accion}, {"numeroLote", CStr(lote)},
            {"fechaTransaccion", Now.ToString("dd/MM/yyyy")}, {"horaTransaccion", Now.ToString("HH:mm:ss")}}
        Dim seq As Integer = movs.Count + 1
        Dim anuladas = movs.Where(Function(m) m(1) = "anulacion").Select(Function(m) m(8)).ToList()
        Dim vigentes = movs.Where(Function(m) Compras.Contains(m(1)) AndAlso Not anuladas.Contains(m(0))).ToList()

        If Compras.Contains(accion) Then
            Dim monto As String = Valor(f, "montoTransaccion"), avance As String = Valor(f, "montoAvanceRetiro")
            Dim conAvance As Boolean = accion.StartsWith("avance")
            If Not Cifra(monto, conAvance) OrElse (conAvance AndAlso Not Cifra(avance, False)) Then Return Codigo(r, "13", "MONTO INVALIDO")
            r("numSeq") = CStr(seq)
            r("cedula") = Valor(f, "cedula")
            r("montoTransaccion") = monto
            r("montoAvance") = avance
            r("numeroAutorizacion") = Format(seq, "000000")
            r("numeroReferencia") = Format(seq, "000000")
            r("nombreVoucher") = Voucher("V" & Format(seq, "000000"), {"APROBADA " & accion, "SECUENCIA " & seq, "AUTORIZACION " & Format(seq, "000000"),
                                          "CEDULA " & r("cedula"), "MONTO " & monto, "AVANCE " & avance, r("fechaTransaccion") & " " & r("horaTransaccion")})
            File.AppendAllText(diario, String.Join("|", {CStr(seq), accion, monto, avance, r("cedula"), CStr(lote), r("fechaTransaccion") & " " & r("horaTransaccion"), r("nombreVoucher"), ""}) & vbLf)
            Return Codigo(r, "00", "APROBADA")
        End If

        Select Case accion
            Case "anulacion"
                Dim original = vigentes.FirstOrDefault(Function(m) m(0) = Valor(f, "numSeq"))
                If original Is Nothing Then Return Codigo(r, "25", "REG.NO LOCALIZADO")
                r("numSeq") = CStr(seq)
                r("numeroReferencia") = original(0)
                r("montoTransaccion") = original(2)
                r("nombreVoucher") = Voucher("V" & Format(seq, "000000"), {"ANULACION DE SECUENCIA " & original(0), "MONTO " & original(2), r("fechaTransaccion") & " " & r("horaTransaccion")})
                File.AppendAllText(diario, String.Join("|", {CStr(seq), accion, original(2), "", original(4), CStr(lote), r("fechaTransaccion") & " " & r("horaTransaccion"), r("nombreVoucher"), original(0)}) & vbLf)
                Return Codigo(r, "00", "APROBADA")
            Case "precierre", "cierre"
                Dim delLote = vigentes.Where(Function(m) m(5) = CStr(lote)).ToList()
                r("montoTransaccion") = CStr(delLote.Sum(Function(m) CLng(Val(m(2)))))
                If accion = "cierre" Then
                    Dim texto As New List(Of String) From {"CIERRE DE LOTE " & lote}
                    texto.AddRange(delLote.Select(Function(m) m(0) & " " & m(1) & " " & m(2)))
                    texto.Add("TOTAL " & r("montoTransaccion"))
                    r("archivoCierre") = Voucher("C" & Format(lote, "000000"), texto.ToArray)
                    File.AppendAllText(cierres, lote & "|" & r("archivoCierre") & vbLf)
                End If
                Return Codigo(r, "00", delLote.Count & " TRANSACCIONES")
            Case "imprimeUltimoVoucher", "imprimeUltimoVoucherP"
                Dim ultimo = If(accion = "imprimeUltimoVoucher", vigentes, movs).LastOrDefault()
                If ultimo Is Nothing Then Return Codigo(r, "25", "REG.NO LOCALIZADO")
                r("numSeq") = ultimo(0)
                r("nombreVoucher") = ultimo(7)
                Return Codigo(r, "00", "APROBADA")
            Case "ultimoCierre"
                Dim ultimo = Lineas(cierres).LastOrDefault()
                If ultimo Is Nothing Then Return Codigo(r, "25", "REG.NO LOCALIZADO")
                r("archivoCierre") = ultimo(1)
                Return Codigo(r, "00", "APROBADA")
            Case "miscelaneos"
                Return Codigo(r, "00", "APROBADA")
            Case Else
                Return Codigo(r, "12", "TRANS.INVALIDA")
        End Select
    End Function

    Private Function Codigo(ByVal r As Dictionary(Of String, String), ByVal cod As String, ByVal mensaje As String) As Dictionary(Of String, String)
        r("codRespuesta") = cod
        r("mensajeRespuesta") = mensaje
        Return r
    End Function

    Private Function Valor(ByVal f As Dictionary(Of String, String), ByVal campo As String) As String
        Return If(f.ContainsKey(campo), f(campo), "")
    End Function

    ''' <summary>Digits only; zero is accepted where allowed (the commission of a cash advance).</summary>
    Private Function Cifra(ByVal monto As String, ByVal ceroVale As Boolean) As Boolean
        Return monto <> "" AndAlso monto.All(Function(ch) Char.IsDigit(ch)) AndAlso (ceroVale OrElse Val(monto) > 0)
    End Function

    Private Function Lineas(ByVal archivo As String) As List(Of String())
        If Not File.Exists(archivo) Then Return New List(Of String())
        Return File.ReadAllLines(archivo).Where(Function(l) l <> "").Select(Function(l) l.Split("|"c)).ToList()
    End Function

    ''' <summary>
    ''' Writes a voucher under the Windows name the program reads (C:\voucher\NAME.txt, which on
    ''' Linux is a file of that name in the program's folder) and returns that name.
    ''' </summary>
    Private Function Voucher(ByVal nombre As String, ByVal lineas As String()) As String
        Dim ruta As String = "C:\voucher\" & nombre & ".txt"
        File.WriteAllLines(Path.Combine(CarpetaPrograma, ruta), lineas)
        Return ruta
    End Function

End Module
