' Draws the header blocks at the top of printed reports, full-page invoices and receipt tickets,
' and sends a fixed control-character job to a named printer. Each Titulo function takes the page
' event, a starting vertical position and a left x. It reads company data and messages from shared
' members of the class (NombreEmpresa, RifEmpresa, DirEmpresa, TelEmpresa and the Mensaje fields).
' It returns the y just below what it drew, so the caller continues the page from there. A logo is
' drawn only when logo.jpg exists under RGlobaL & Empfolder & "Servicios". GavetaByPrinter prints
' one page whose PrintPage handler is Gaveta_Secuences.
Imports System.Windows.Forms
Imports TFHKADIR
Imports System.Drawing
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports TfhkaNet.IF.VB
Imports PrtFiscal_DevPrSeInst

Partial Public Class Facturacion

    ''' <summary>
    ''' Report header: the logo sits at the right, and the date and page number are right-aligned
    ''' under it, so the returned y is below the page line. The logo is 100x100 at x =
    ''' MarginBounds.Width + 60; for example, a width of 650 puts it at x = 710.
    ''' </summary>
    Friend Function TituloReportes(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, _
                          ByVal corey As Integer, _
                          ByVal corex As Integer, ByVal lapagina As Integer) As Integer
        'titulo del reporte.
        Dim Font_de_titulo As New Font("Arial", 13, FontStyle.Bold)
        Dim Font_datostitu As New Font("Arial", 8, FontStyle.Bold)
        Dim format As New StringFormat()
        Dim formatleft As New StringFormat(StringFormatFlags.NoClip)
        Dim formatright As New StringFormat(StringFormatFlags.NoClip)
        formatleft.Alignment = StringAlignment.Center
        formatright.Alignment = StringAlignment.Near
        ' Far alignment makes the date and page strings end at x = lx, lining them up with the
        ' right end of the blue rule.
        format.Alignment = StringAlignment.Far
        Dim salta As Integer = 0

        '//////////////logo
        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Servicios\logo.jpg") = True Then
            Using logo As Image = Image.FromFile(RGlobaL & Empfolder & "Servicios\logo.jpg")
                ev.Graphics.DrawImage(logo, ev.MarginBounds.Width + 60, corey, 100, 100)
            End Using
            ' Shortens the rule so it stops before the logo: with a margin width of 650, lx is 650
            ' + 160 - 105 = 705 with a logo and 810 without.
            salta = 105
        End If
        '/////////////fin logo

        '///////////////////////////////////inicia titulo
        ev.Graphics.DrawString(NombreEmpresa.ToString, Font_de_titulo, Brushes.DarkBlue, corex, corey)
        ' Advances by the font's line height in the page's units; the Single sum is rounded back
        ' into the Integer corey.
        corey = corey + Font_de_titulo.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(IDpais.ToString & " " & RifEmpresa.ToString, Font_datostitu, Brushes.Black, corex, corey)
        corey = corey + (Font_datostitu.GetHeight(ev.Graphics) + 3)
        Dim lx As Integer = ev.MarginBounds.Width + 160 - salta
        ev.Graphics.DrawLine(Pens.Blue, corex, corey, lx, corey)

        ' Leaves a one-pixel gap between the rule and the address line.
        corey = corey + 1
        Font_datostitu = New Font("Arial", 6, FontStyle.Regular)
        ev.Graphics.DrawString(DirEmpresa.ToString, Font_datostitu, Brushes.Black, corex, corey)
        corey = corey + (Font_datostitu.GetHeight(ev.Graphics) + 1)
        ev.Graphics.DrawString("Teléfonos: " & TelEmpresa.ToString, Font_datostitu, Brushes.Black, corex, corey)

        ' Messages of zero or one character are skipped; the field must not be Nothing, since
        ' .Length is read directly.
        If MensajeFiscaltodo.Length > 1 Then
            ' corey moves down only when the message is printed, so the date line shares the row
            ' of the last left-side line (phone or message).
            corey = corey + Font_datostitu.GetHeight(ev.Graphics)
            ev.Graphics.DrawString(MensajeFiscaltodo.ToString, Font_datostitu, Brushes.Black, corex, corey)
        End If

        '//////////////////////////////////////////////////////////////
        'FECHA
        Font_datostitu = New Font("Arial", 8, FontStyle.Regular)

        ' The date comes from the lblfecaja label on the main form, so it shows whatever that
        ' label currently displays.
        ev.Graphics.DrawString("Fecha: " & main.lblfecaja.Text, Font_datostitu, Brushes.Black, lx, corey, format)
        corey = corey + Font_datostitu.GetHeight(ev.Graphics)
        Font_datostitu = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString("Pagina: " & lapagina, Font_datostitu, Brushes.Black, lx, corey, format)
        corey = corey + Font_datostitu.GetHeight(ev.Graphics)
        Return corey
    End Function

    ''' <summary>
    ''' Same left-side layout as TituloReportes but with fixed pixel steps instead of font heights,
    ''' and with no date or page number. It adds up to three optional messages at 10 each. Example:
    ''' starting at 50 with all three messages, the y values run 70, 85, 86, 96 and 106, then 116,
    ''' 126 and 136, and it returns 146.
    ''' </summary>
    Friend Function TituloFactura(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, _
                           ByVal corey As Integer, _
                           ByVal corex As Integer) As Integer
        'titulo del reporte.
        Dim Font_de_titulo As New Font("Arial", 12, FontStyle.Bold)
        Dim Font_datostitu As New Font("Arial", 8, FontStyle.Bold)
        Dim format As New StringFormat()
        Dim formatleft As New StringFormat(StringFormatFlags.NoClip)
        Dim formatright As New StringFormat(StringFormatFlags.NoClip)
        formatleft.Alignment = StringAlignment.Center
        formatright.Alignment = StringAlignment.Near
        format.Alignment = StringAlignment.Far
        Dim salta As Integer = 0
        '//////////////logo
        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Servicios\logo.jpg") = True Then
            Using logo As Image = Image.FromFile(RGlobaL & Empfolder & "Servicios\logo.jpg")
                ev.Graphics.DrawImage(logo, ev.MarginBounds.Width + 60, corey, 100, 100)
            End Using
            salta = 105
        End If
        '/////////////fin logo

        '///////////////////////////////////inicia titulo
        ev.Graphics.DrawString(NombreEmpresa.ToString, Font_de_titulo, Brushes.DarkBlue, corex, corey)
        ' Fixed 20-pixel step regardless of the printer's resolution or font metrics.
        corey = corey + 20
        ev.Graphics.DrawString(IDpais.ToString & " " & RifEmpresa.ToString, Font_datostitu, Brushes.Black, corex, corey)
        corey = corey + 15
        Dim lx As Integer = ev.MarginBounds.Width + 160 - salta
        ev.Graphics.DrawLine(Pens.Blue, corex, corey, lx, corey)

        corey = corey + 1
        Font_datostitu = New Font("Arial", 6, FontStyle.Regular)
        ev.Graphics.DrawString(DirEmpresa.ToString, Font_datostitu, Brushes.Black, corex, corey)
        corey = corey + 10
        ev.Graphics.DrawString("Teléfonos: " & TelEmpresa.ToString, Font_datostitu, Brushes.Black, corex, corey)
        corey = corey + 10

        If mensajeOtro.Length > 1 Then
            ev.Graphics.DrawString(mensajeOtro.ToString, Font_datostitu, Brushes.Black, corex, corey)
            corey = corey + 10
        End If
        If MensajeFiscaltodo.Length > 1 Then
            ev.Graphics.DrawString(MensajeFiscaltodo.ToString, Font_datostitu, Brushes.Black, corex, corey)
            corey = corey + 10
        End If
        If MensajeFiscal1.Length > 1 Then
            ev.Graphics.DrawString(MensajeFiscal1.ToString, Font_datostitu, Brushes.Black, corex, corey)
            corey = corey + 10
        End If
        ' Extra 10-pixel gap before the caller's content.
        corey = corey + 10

        Return corey
    End Function

    ''' <summary>
    ''' Ticket header in monospaced Consolas drawn at x = 0, so corex is not used. Each line is cut
    ''' to isizes characters. The name and address may take a second line with characters isizes+1
    ''' to 2*isizes; anything beyond that is not printed. Example: with isizes 32 and a 40-character
    ''' name, line one has characters 1 to 32 and line two has 33 to 40.
    ''' </summary>
    Friend Function TituloFacturaTicket(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, _
                           ByVal corey As Integer, _
                           ByVal corex As Integer, ByVal isizes As Integer, tam_espaciado As Integer) As Integer
        'titulo del reporte.
        Dim font As New Font("Consolas", 8, FontStyle.Regular)
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(NombreEmpresa.ToString, isizes), font, Brushes.Black, 0, corey)

        If NombreEmpresa.ToString.Length > isizes Then
            corey = corey + tam_espaciado
            ev.Graphics.DrawString(Mid(NombreEmpresa.ToString, isizes + 1, isizes), font, Brushes.Black, 0, corey)
        End If

        corey = corey + tam_espaciado
        ' The tax id and its label share one line and are cut together to isizes characters.
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IDpais.ToString & ": " & RifEmpresa.ToString, isizes), font, Brushes.Black, 0, corey)

        corey = corey + tam_espaciado
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(DirEmpresa.ToString, isizes), font, Brushes.Black, 0, corey)

        If DirEmpresa.ToString.Length > isizes Then
            corey = corey + tam_espaciado
            ev.Graphics.DrawString(Mid(DirEmpresa.ToString, isizes + 1, isizes), font, Brushes.Black, 0, corey)

        End If
        corey = corey + tam_espaciado
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(TelEmpresa.ToString, isizes), font, Brushes.Black, 0, corey)
        ' The step after the phone line is always taken, so the optional messages start one line
        ' lower.
        corey = corey + tam_espaciado

        If mensajeOtro.Length > 1 Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(mensajeOtro.ToString, isizes), font, Brushes.Black, 0, corey)
            corey = corey + tam_espaciado

        End If

        If MensajeFiscal1.Length > 1 Then
            ev.Graphics.DrawString(MensajeFiscal1.ToString, font, Brushes.Black, 0, corey)
            corey = corey + tam_espaciado

        End If

        ' The threshold here is greater than 0, so a one-character MensajeFiscaltodo still prints,
        ' unlike the other messages.
        If MensajeFiscaltodo.ToString.Length > 0 Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(MensajeFiscaltodo.ToString, isizes), font, Brushes.Black, 0, corey)
            corey = corey + tam_espaciado

        End If

        ' Fixed 10-pixel gap after the header, independent of tam_espaciado.
        corey = corey + 10

        Return corey
    End Function

    ''' <summary>
    ''' Centered ticket header: every line is drawn into a rectangle tam_ancho wide using
    ''' formatleft, whose alignment is Center. Long messages get a rectangle tall enough for an
    ''' estimated number of wrapped lines, and the returned y moves past that height.
    ''' </summary>
    Friend Function TituloFacturaTicket_Best(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, _
                         ByVal corey As Integer, _
                         ByVal corex As Integer, ByVal isizes As Integer, ByVal tam_ancho As Integer) As Integer
        'titulo del reporte.
        Dim Font_de_titulo As New Font("Arial", 10, FontStyle.Bold)
        Dim Font_datostitu As New Font("Arial", 8, FontStyle.Bold)
        Dim format As New StringFormat()
        Dim formatleft As New StringFormat(StringFormatFlags.NoClip)
        Dim formatright As New StringFormat(StringFormatFlags.NoClip)
        formatleft.Alignment = StringAlignment.Center
        formatright.Alignment = StringAlignment.Near
        format.Alignment = StringAlignment.Far

        Dim smallRect As Rectangle
        Dim lx As Integer
        '//////////////logo
        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Servicios\logo.jpg") = True Then
            ' Centers the 130-pixel logo: with tam_ancho 280, lmx is 140 - 65 = 75. The division
            ' is floating-point and the result is rounded into the Integer.
            Dim lmx As Integer = (tam_ancho / 2) - 65
            Using logo As Image = Image.FromFile(RGlobaL & Empfolder & "Servicios\logo.jpg")
                ev.Graphics.DrawImage(logo, lmx, corey, 130, 130)
            End Using
            ' Advances 140, which is 10 pixels more than the logo height, to leave a gap below it.
            corey = corey + 140
        End If
        '/////////////fin logo

        '///////////////////////////////////inicia titulo
        smallRect = New Rectangle(corex, corey, tam_ancho, Font_de_titulo.GetHeight(ev.Graphics))
        ev.Graphics.DrawString(NombreEmpresa.ToString, Font_de_titulo, Brushes.Black, smallRect, formatleft)
        corey = corey + Font_de_titulo.GetHeight(ev.Graphics)
        smallRect = New Rectangle(corex, corey, tam_ancho, Font_de_titulo.GetHeight(ev.Graphics))
        ev.Graphics.DrawString(IDpais.ToString & " " & RifEmpresa.ToString, Font_de_titulo, Brushes.Black, smallRect, formatleft)
        corey = corey + (Font_de_titulo.GetHeight(ev.Graphics) + 2)
        lx = tam_ancho
        ev.Graphics.DrawLine(Pens.Blue, corex, corey, lx, corey)

        corey = corey + 1
        Font_datostitu = New Font("Arial", 8, FontStyle.Regular)
        smallRect = New Rectangle(corex, corey, tam_ancho, Font_datostitu.GetHeight(ev.Graphics))
        ev.Graphics.DrawString(DirEmpresa.ToString, Font_datostitu, Brushes.Black, smallRect, formatleft)
        corey = corey + (Font_datostitu.GetHeight(ev.Graphics) + 2)
        smallRect = New Rectangle(corex, corey, tam_ancho, Font_datostitu.GetHeight(ev.Graphics))
        ev.Graphics.DrawString("Teléfonos: " & TelEmpresa.ToString, Font_datostitu, Brushes.Black, smallRect, formatleft)
        corey = corey + Font_datostitu.GetHeight(ev.Graphics)

        ' Counts lines for mensajeOtro by stepping i from 0 to its length: ldx rises each time wx
        ' reaches isizes, and once more at the last index, then once more after the loop. Example:
        ' isizes 30 and 70 characters give ldx 1 at i=30, 2 at i=61, 3 at i=70, then 4. DrawString
        ' wraps by rectangle width, not by isizes, so the count only sets the reserved height and
        ' the advance of corey.
        If mensajeOtro.Length > 1 Then
            Dim wx As Integer
            Dim ldx As Integer
            Dim ini = 0
            Dim fin As Integer = Len(mensajeOtro.ToString)
            For i = ini To fin

                If wx = isizes Or i = mensajeOtro.ToString.Length Then
                    ldx = ldx + 1
                    wx = 0
                Else
                    wx = wx + 1
                End If
            Next
            ldx = ldx + 1
            smallRect = New Rectangle(corex, corey, tam_ancho, ldx * (Font_datostitu.GetHeight(ev.Graphics)))

            ev.Graphics.DrawString(mensajeOtro.ToString, Font_datostitu, Brushes.Black, smallRect, formatleft)

            corey = corey + ldx * (Font_datostitu.GetHeight(ev.Graphics))
        End If
        '///////////////////////////////////////////////////////////
        '//////////////ajustador de texto//////////////////////////
        If MensajeFiscaltodo.Length > 1 Then
            Dim wx As Integer
            Dim ldx As Integer
            Dim ini = 0
            Dim fin As Integer = Len(MensajeFiscaltodo.ToString)
            For i = ini To fin

                If wx = isizes Or i = MensajeFiscaltodo.ToString.Length Then
                    ldx = ldx + 1
                    wx = 0
                Else
                    wx = wx + 1
                End If
            Next
            ldx = ldx + 1
            smallRect = New Rectangle(corex, corey, tam_ancho, ldx * (Font_datostitu.GetHeight(ev.Graphics)))

            ev.Graphics.DrawString(MensajeFiscaltodo.ToString, Font_datostitu, Brushes.Black, smallRect, formatleft)

            corey = corey + ldx * (Font_datostitu.GetHeight(ev.Graphics))
        End If
        '////////////////////////////////////////////mensaje fiscal
        If MensajeFiscal1.Length > 1 Then
            Dim wx As Integer
            Dim ldx As Integer
            Dim ini = 0
            Dim fin As Integer = Len(MensajeFiscal1.ToString)
            For i = ini To fin

                If wx = isizes Or i = MensajeFiscal1.ToString.Length Then
                    ldx = ldx + 1
                    wx = 0
                Else
                    wx = wx + 1
                End If
            Next
            ldx = ldx + 1
            smallRect = New Rectangle(corex, corey, tam_ancho, ldx * (Font_datostitu.GetHeight(ev.Graphics)))

            ev.Graphics.DrawString(MensajeFiscal1.ToString, Font_datostitu, Brushes.Black, smallRect, formatleft)

            corey = corey + ldx * (Font_datostitu.GetHeight(ev.Graphics))
        End If

        ' Adds one regular-font line of space below the header.
        corey = corey + Font_datostitu.GetHeight(ev.Graphics)

        Return corey
    End Function

    ''' <summary>
    ''' Prints a one-page job on the printer named nombreprinter, with Gaveta_Secuences drawing that
    ''' page. Any exception raised while setting up or printing is caught and discarded, so the
    ''' caller is not told that the job failed.
    ''' </summary>
    Friend Function GavetaByPrinter(ByVal nombreprinter As String) As Boolean

        Dim printDocument As New PrintDocument()
        ' ControladorImpresion.Usar receives the document before the handler and printer name are
        ' set.
        ControladorImpresion.Usar(printDocument)

        Try

            AddHandler printDocument.PrintPage, AddressOf Gaveta_Secuences

            printDocument.DefaultPageSettings.PrinterSettings.PrinterName = nombreprinter
            ' Print raises PrintPage on this document, which runs Gaveta_Secuences before Print
            ' returns.
            printDocument.Print()

        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Draws the two control-character strings as ordinary text at the page origin; both are drawn
    ''' at (0, 0), one over the other.
    ''' </summary>
    Private Sub Gaveta_Secuences(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim caja As String = Chr(29) & "a" & Chr(1) & Chr(27) & "p0"
        Dim corte As String = Chr(10) & Chr(10) & Chr(10) & Chr(10) & Chr(10) & Chr(10) & Chr(29) & "V1" & Chr(12)
        'abre cajon de dinero

        ev.Graphics.DrawString(caja, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, 0, 0)
        ev.Graphics.DrawString(corte, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, 0, 0)

        ' Ends the job after this single page.
        ev.HasMorePages = False

    End Sub

End Class
