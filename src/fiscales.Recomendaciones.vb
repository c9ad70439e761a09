' Maps a printer name string to a fixed, readable block of capability text for a fiscal printer.
' The text covers how many customer-data lines, items and header or description characters the
' printer takes, whether drawer opening, audit memory, price display and barcodes are available,
' and the per-transaction and per-day amount limits. A single method walks an ElseIf chain of
' exact name comparisons and builds the text one line at a time; the first matching key wins and
' its text is returned as built. Two branches also read the class member fis4 to report the paper
' size in use, so that member should hold its intended value before the call.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.ServiceModel


Partial Public Class fiscales

    ''' <summary>
    ''' Returns the capability text for the printer key in ImpresoraGlobal, or an empty string when
    ''' no key matches. Each matched branch yields between 11 and 16 lines, and every line ends in
    ''' vbNewLine, so a non-empty result always ends with a line break. A caller that splits the
    ''' result on vbNewLine therefore gets a trailing empty element.
    ''' </summary>
    Public Function Get_Recomendaciones(ByVal ImpresoraGlobal As String) As String
        ' Starting empty is what makes an unknown key return an empty string, because no branch
        ' runs and nothing is appended. In VB, a Nothing argument compares equal to an empty
        ' string, so it also matches no key and yields empty text.
        Dim strMensaje As String = ""



        ' Keys are compared with the VB = string operator against the full display name, so
        ' spacing, hyphens and, under the default binary comparison, letter case must match
        ' exactly. For example, a key with one trailing space falls through every branch and
        ' returns empty text.
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Then
            ' Each branch opens with a plain assignment rather than +=, so its block starts fresh
            ' and the lines after it append. The spaces after the count are part of the returned
            ' text, so a caller that trims or parses the value should expect them.
            strMensaje = "Lineas Datos Cliente: 9   " & vbNewLine
            ' Roll-type branches report the item count as the word Ilimitado rather than a number.
            ' Only the three branches that give separate letter and half-letter counts report
            ' numeric item limits.
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: NO" & vbNewLine
            strMensaje += "Caracteres Encabezados: 39 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 20" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 20" & vbNewLine
            ' For most roll-type models the drawer answer is conditional text, meaning it applies
            ' if the fiscalizer has it enabled. Branches for the other models state a plain SI
            ' instead.
            strMensaje += "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbNewLine
            strMensaje += "Memoria de Auditoria: NO" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            ' Amounts are literal text that use a comma as the decimal separator; this method
            ' neither parses nor enforces them. In this block, one transaction and one day share
            ' the same ceiling.
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            ' The barcode answer here is NO, so no symbology line follows in this block, which
            ' makes it twelve lines long.
            strMensaje += "Codigos de Barra en Documento: NO" & vbNewLine

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Then
            strMensaje = "Lineas Datos Cliente: 9   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: NO" & vbNewLine
            strMensaje += "Caracteres Encabezados: 39 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 20" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 20" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbNewLine
            strMensaje += "Memoria de Auditoria: NO" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: NO" & vbNewLine

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Then
            strMensaje = "Lineas Datos Cliente: 9   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: NO" & vbNewLine
            strMensaje += "Caracteres Encabezados: 39 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 30" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 20" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbNewLine
            strMensaje += "Memoria de Auditoria: SI" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            ' Whenever a branch answers SI to barcodes, it follows with a Soporta line naming the
            ' symbologies; branches that answer NO leave that line out.
            strMensaje += "Codigos de Barra en Documento: SI" & vbNewLine
            strMensaje += "Soporta: Code 128, Code 39, Ean 13" & vbNewLine

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Then
            strMensaje = "Lineas Datos Cliente: 9   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: NO" & vbNewLine
            strMensaje += "Caracteres Encabezados: 39 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 30" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 20" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbNewLine
            strMensaje += "Memoria de Auditoria: SI" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: SI" & vbNewLine
            strMensaje += "Soporta: Code 128, Code 39, Ean 13" & vbNewLine

        ElseIf ImpresoraGlobal = "Impresora Fiscal HKA 112" Then
            strMensaje = "Lineas Datos Cliente: 9   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: NO" & vbNewLine
            strMensaje += "Caracteres Encabezados: 39 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 26" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 26" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbNewLine
            strMensaje += "Memoria de Auditoria: SI" & vbNewLine
            strMensaje += "Display de Precios: SI" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: SI" & vbNewLine
            strMensaje += "Soporta: Code 128, Code 39, Ean 13" & vbNewLine


        ElseIf ImpresoraGlobal = "Impresora Fiscal HKA 80" Then
            strMensaje = "Lineas Datos Cliente: 9   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: NO" & vbNewLine
            strMensaje += "Caracteres Encabezados: 39 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 26" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 26" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbNewLine
            strMensaje += "Memoria de Auditoria: SI" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: SI" & vbNewLine
            ' The symbology list is one free-text line; callers receive it verbatim, and nothing
            ' here splits it into separate codes.
            strMensaje += "Soporta: UPC-A, UPC-E, EAN8, EAN13, CODE39, ITF, CODEBAR, CODE128, CODE93" & vbNewLine

        ElseIf ImpresoraGlobal = "Impresora Fiscal Custom Kube" Then
            strMensaje = "Lineas Datos Cliente: 9   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: NO" & vbNewLine
            strMensaje += "Caracteres Encabezados: 39 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 30" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 20" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbNewLine
            strMensaje += "Memoria de Auditoria: SI" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: SI" & vbNewLine
            strMensaje += "Soporta: Code 128, Code 39, Ean 13" & vbNewLine

        ElseIf ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Then
            strMensaje = "Lineas Datos Cliente: 9   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: NO" & vbNewLine
            strMensaje += "Caracteres Encabezados: 80 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 26" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 26" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbNewLine
            strMensaje += "Memoria de Auditoria: SI" & vbNewLine
            strMensaje += "Display de Precios: SI" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: SI" & vbNewLine
            strMensaje += "Soporta: Code 128, Code 39, Ean 13" & vbNewLine

        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
            strMensaje = "Lineas Datos Cliente: 9   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: NO" & vbNewLine
            strMensaje += "Caracteres Encabezados: 39 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 26" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 26" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbNewLine
            strMensaje += "Memoria de Auditoria: SI" & vbNewLine
            strMensaje += "Display de Precios: SI" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: SI" & vbNewLine
            strMensaje += "Soporta: Code 128, Code 39, Ean 13" & vbNewLine


        ElseIf ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then
            strMensaje = "Lineas Datos Cliente: 9   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: NO" & vbNewLine
            strMensaje += "Caracteres Encabezados: 39 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 26" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 26" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbNewLine
            strMensaje += "Memoria de Auditoria: SI" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: SI" & vbNewLine
            strMensaje += "Soporta: Code 128, Code 39, Ean 13" & vbNewLine


        ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS" Then
            strMensaje = "Lineas Datos Cliente: 9   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: NO" & vbNewLine
            strMensaje += "Caracteres Encabezados: 39 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 26" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 26" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbNewLine
            strMensaje += "Memoria de Auditoria: NO" & vbNewLine
            strMensaje += "Display de Precios: SI" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 199999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 199999,99" & vbNewLine


        ElseIf ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Then
            strMensaje = "Lineas Datos Cliente: 9   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: NO" & vbNewLine
            strMensaje += "Caracteres Encabezados: 39 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 30" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 20" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbNewLine
            strMensaje += "Memoria de Auditoria: SI" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: SI" & vbNewLine
            strMensaje += "Soporta: Code 128, Code 39, Ean 13, Qr, PDF" & vbNewLine


        ElseIf ImpresoraGlobal = "Impresora Fiscal OKI" Then
            strMensaje = "Lineas Datos Cliente Tam Carta: 8 " & vbNewLine
            strMensaje += "Lineas Datos Cliente Tam 1/2 Carta: 4 " & vbNewLine
            strMensaje += "Maximo de Items Tam Carta: 24" & vbNewLine
            strMensaje += "Maximo de Items Tam 1/2 Carta: 6" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: SI" & vbNewLine
            strMensaje += "Caracteres Encabezados: 39 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 40" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 40" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbNewLine
            strMensaje += "Memoria de Auditoria: NO" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: NO" & vbNewLine
            strMensaje += "Tamaño papel Actual: Carta y 1/2 Carta" & vbNewLine


        ElseIf ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Then
            strMensaje = "Lineas Datos Cliente Tam Carta: 9 " & vbNewLine
            strMensaje += "Lineas Datos Cliente Tam 1/2 Carta: 5 " & vbNewLine
            strMensaje += "Maximo de Items Tam Carta: 24" & vbNewLine
            strMensaje += "Maximo de Items Tam 1/2 Carta: 6" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: NO" & vbNewLine
            strMensaje += "Caracteres Encabezados: 39 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 40" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 40" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbNewLine
            strMensaje += "Memoria de Auditoria: NO" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: SI" & vbNewLine
            strMensaje += "Soporta: Code 128, Code 39, Ean 13" & vbNewLine
            ' fis4 is compared with False: False selects the letter-size text and True selects the
            ' half-letter text. The value is read when this method runs, so the message reflects
            ' whatever fis4 holds at that moment.
            If fis4 = False Then
                strMensaje += "Tamaño papel Actual: Carta" & vbNewLine
            Else
                strMensaje += "Tamaño papel Actual: 1/2 Carta" & vbNewLine
            End If


        ElseIf ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Then
            strMensaje = "Lineas Datos Cliente: 9   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: NO" & vbNewLine
            strMensaje += "Caracteres Encabezados: 39 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 30" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 20" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbNewLine
            strMensaje += "Memoria de Auditoria: SI" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: SI" & vbNewLine
            strMensaje += "Soporta: Code 128, Code 39, Ean 13, Qr, PDF" & vbNewLine

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Then
            strMensaje = "Lineas Datos Cliente: 2   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: SI" & vbNewLine
            strMensaje += "Caracteres Encabezados: 20 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 20" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 26" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: SI" & vbNewLine
            strMensaje += "Memoria de Auditoria: NO" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: NO" & vbNewLine

        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then
            strMensaje = "Lineas Datos Cliente Tam Carta: 2 " & vbNewLine
            strMensaje += "Lineas Datos Cliente Tam 1/2 Carta: 2 " & vbNewLine
            strMensaje += "Maximo de Items Tam Carta: 25" & vbNewLine
            strMensaje += "Maximo de Items Tam 1/2 Carta: 8" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: SI" & vbNewLine
            strMensaje += "Caracteres Encabezados: 26 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 40" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 40" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: SI" & vbNewLine
            strMensaje += "Memoria de Auditoria: NO" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: NO" & vbNewLine
            ' Same fis4 test as the earlier page-format branch: False gives Carta and True gives
            ' 1/2 Carta.
            If fis4 = False Then
                strMensaje += "Tamaño papel Actual: Carta" & vbNewLine
            Else
                strMensaje += "Tamaño papel Actual: 1/2 Carta" & vbNewLine
            End If


        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
            strMensaje = "Lineas Datos Cliente: 9   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: NO" & vbNewLine
            strMensaje += "Caracteres Encabezados: 39 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 30" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 20" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbNewLine
            strMensaje += "Memoria de Auditoria: SI" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: SI" & vbNewLine
            strMensaje += "Soporta: Code 128, Code 39, Ean 13" & vbNewLine


        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then
            strMensaje = "Lineas Datos Cliente: 9   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: NO" & vbNewLine
            strMensaje += "Caracteres Encabezados: 39 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 30" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 20" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbNewLine
            strMensaje += "Memoria de Auditoria: SI" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: SI" & vbNewLine
            strMensaje += "Soporta: Code 128, Code 39, Ean 13" & vbNewLine

        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then
            strMensaje = "Lineas Datos Cliente: 9   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: NO" & vbNewLine
            strMensaje += "Caracteres Encabezados: 39 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 30" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 20" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbNewLine
            strMensaje += "Memoria de Auditoria: SI" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: SI" & vbNewLine
            strMensaje += "Soporta: Code 128, Code 39, Ean 13" & vbNewLine


        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Then
            strMensaje = "Lineas Datos Cliente: 10   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: NO" & vbNewLine
            strMensaje += "Caracteres Encabezados: 32 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 20" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 20" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: SI" & vbNewLine
            strMensaje += "Memoria de Auditoria: NO" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 199999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 199999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: NO" & vbNewLine

        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            strMensaje = "Lineas Datos Cliente: 9   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: NO" & vbNewLine
            strMensaje += "Caracteres Encabezados: 39 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 26" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 26" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbNewLine
            strMensaje += "Memoria de Auditoria: SI" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: SI" & vbNewLine
            strMensaje += "Soporta: Code 128, Code 39, Ean 13" & vbNewLine

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Then
            strMensaje = "Lineas Datos Cliente: 10   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: NO" & vbNewLine
            strMensaje += "Caracteres Encabezados: 39 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 20" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 20" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: SI" & vbNewLine
            strMensaje += "Memoria de Auditoria: NO" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: NO" & vbNewLine

        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then
            strMensaje = "Lineas Datos Cliente: 10   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: NO" & vbNewLine
            strMensaje += "Caracteres Encabezados: 40 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 32" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 20" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: SI" & vbNewLine
            strMensaje += "Memoria de Auditoria: SI" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: NO" & vbNewLine

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or ImpresoraGlobal = "Impresora Fiscal Vmax 280" Then
            strMensaje = "Lineas Datos Cliente: 2   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: SI" & vbNewLine
            strMensaje += "Caracteres Encabezados: 26 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 20" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 26" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: SI" & vbNewLine
            strMensaje += "Memoria de Auditoria: NO" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: NO" & vbNewLine

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 580" Then
            strMensaje = "Lineas Datos Cliente: 2   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: SI" & vbNewLine
            strMensaje += "Caracteres Encabezados: 26 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 20" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 26" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: SI" & vbNewLine
            strMensaje += "Memoria de Auditoria: NO" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: NO" & vbNewLine

        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
            strMensaje = "Lineas Datos Cliente: 2   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: SI" & vbNewLine
            strMensaje += "Caracteres Encabezados: 26 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 80" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 26" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: SI" & vbNewLine
            strMensaje += "Memoria de Auditoria: NO" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine


        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then
            strMensaje = "Lineas Datos Cliente: 2   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: SI" & vbNewLine
            strMensaje += "Caracteres Encabezados: 26 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 20" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 26" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: SI" & vbNewLine
            strMensaje += "Memoria de Auditoria: NO" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: NO" & vbNewLine

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then
            strMensaje = "Lineas Datos Cliente: 2   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: SI" & vbNewLine
            strMensaje += "Caracteres Encabezados: 26 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 20" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 26" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: SI" & vbNewLine
            strMensaje += "Memoria de Auditoria: NO" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: NO" & vbNewLine


        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then
            strMensaje = "Lineas Datos Cliente: 4   " & vbNewLine
            strMensaje += "Maximo de Items: Ilimitado" & vbNewLine
            strMensaje += "Lineas Personalizadas Pie de Pagina: SI" & vbNewLine
            strMensaje += "Caracteres Encabezados: 39 " & vbNewLine
            strMensaje += "Caracteres Linea Descriptiva: 26" & vbNewLine
            strMensaje += "Caracteres Linea adicional: 26" & vbNewLine
            strMensaje += "Apertura Gaveta de Dinero: SI" & vbNewLine
            strMensaje += "Memoria de Auditoria: SI" & vbNewLine
            strMensaje += "Display de Precios: NO" & vbNewLine
            strMensaje += "Monto Maximo por Transacción: 9999999,99" & vbNewLine
            strMensaje += "Monto Maximo por día: 9999999,99" & vbNewLine
            strMensaje += "Codigos de Barra en Documento: SI" & vbNewLine
            strMensaje += "Soporta: Code 128, Code 39, Ean 13" & vbNewLine


        End If


        ' Every path reaches this line, including the no-match case, where the empty starting
        ' value comes back; there is no separate default message.
        Return strMensaje
    End Function


End Class
