''' <summary>
''' Code 39 barcode generator for the product labels. Each character is nine elements, five bars
''' and four spaces, three of them wide; the text is framed by the start/stop character "*" and
''' the characters are parted by a narrow space. Lower case is printed in upper case and
''' characters outside the symbology are left out.
''' </summary>
Public Class Code39

    Private Const Angosto As Integer = 2
    Private Const Ancho As Integer = 6
    Private Const Alto As Integer = 80

    Private Const Caracteres As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ-. *$/+%"

    ''' <summary>
    ''' Elements of each character of Caracteres, bar first: 1 wide, 0 narrow.
    ''' </summary>
    Private Shared ReadOnly Patrones() As String = {
        "000110100", "100100001", "001100001", "101100000", "000110001", "100110000", "001110000", "000100101", "100100100", "001100100",
        "100001001", "001001001", "101001000", "000011001", "100011000", "001011000", "000001101", "100001100", "001001100", "000011100",
        "100000011", "001000011", "101000010", "000010011", "100010010", "001010010", "000000111", "100000110", "001000110", "000010110",
        "110000001", "011000001", "111000000", "010010001", "110010000", "011010000", "010000101", "110000100", "011000100", "010010100",
        "010101000", "010100010", "010001010", "000101010"}

    ''' <summary>
    ''' Image of the barcode of text, with a quiet zone of ten narrow modules on each side.
    ''' </summary>
    Public Function Generate(ByVal text As String) As Image
        Dim cuerpo As New System.Text.StringBuilder
        For Each c As Char In UCase(If(text, ""))
            If c <> "*"c AndAlso Caracteres.IndexOf(c) >= 0 Then cuerpo.Append(c)
        Next
        Dim codigo As String = "*" & cuerpo.ToString & "*"

        Dim anchos As New List(Of Integer)
        For n As Integer = 0 To codigo.Length - 1
            Dim patron As String = Patrones(Caracteres.IndexOf(codigo(n)))
            For k As Integer = 0 To 8
                anchos.Add(If(patron(k) = "1"c, Ancho, Angosto))
            Next
            If n < codigo.Length - 1 Then anchos.Add(Angosto)
        Next
        Return Dibujar(anchos, 10 * Angosto)
    End Function

    ''' <summary>
    ''' Draws alternating bars and spaces of the given pixel widths, starting with a bar.
    ''' </summary>
    Friend Shared Function Dibujar(ByVal anchos As List(Of Integer), ByVal margen As Integer) As Image
        Dim total As Integer = 2 * margen
        For Each a As Integer In anchos
            total += a
        Next
        Dim bmp As New Bitmap(total, Alto)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            Dim x As Integer = margen
            For i As Integer = 0 To anchos.Count - 1
                If i Mod 2 = 0 Then g.FillRectangle(Brushes.Black, x, 0, anchos(i), Alto)
                x += anchos(i)
            Next
        End Using
        Return bmp
    End Function

End Class
