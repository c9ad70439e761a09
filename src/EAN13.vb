''' <summary>
''' EAN-13 barcode generator for numeric product codes: the first twelve digits and their check
''' digit, the first digit set by the parity of the left half, between the normal and centre
''' guards.
''' </summary>
Public Class EAN13

    Private Const Modulo As Integer = 2

    ''' <summary>
    ''' Left-hand odd parity (L) code of each digit; the right-hand code (R) is its complement and
    ''' the even parity code (G) is R reversed.
    ''' </summary>
    Private Shared ReadOnly CodigoL() As String = {"0001101", "0011001", "0010011", "0111101", "0100011", "0110001", "0101111", "0111011", "0110111", "0001011"}

    ''' <summary>
    ''' Parity of the six left-hand digits for each first digit.
    ''' </summary>
    Private Shared ReadOnly Paridad() As String = {"LLLLLL", "LLGLGG", "LLGGLG", "LLGGGL", "LGLLGG", "LGGLLG", "LGGGLL", "LGLGLG", "LGLGGL", "LGGLGL"}

    ''' <summary>
    ''' Check digit of twelve digits: odd positions weigh 1 and even positions 3.
    ''' </summary>
    Public Shared Function DigitoControl(ByVal doce As String) As Integer
        Dim suma As Integer = 0
        For i As Integer = 0 To 11
            suma += Val(doce(i)) * If(i Mod 2 = 0, 1, 3)
        Next
        Return (10 - suma Mod 10) Mod 10
    End Function

    ''' <summary>
    ''' Image of the EAN-13 barcode of text (at least twelve digits; a thirteenth is replaced by
    ''' the check digit), with a quiet zone of nine modules on each side.
    ''' </summary>
    Public Function Generate(ByVal text As String) As Image
        Dim doce As String = Microsoft.VisualBasic.Left(If(text, "").Trim & "000000000000", 12)
        Dim numero As String = doce & DigitoControl(doce)
        Dim modulos As New System.Text.StringBuilder("101")
        Dim par As String = Paridad(Val(numero(0)))
        For i As Integer = 1 To 6
            Dim l As String = CodigoL(Val(numero(i)))
            If par(i - 1) = "L"c Then modulos.Append(l) Else modulos.Append(StrReverse(Complemento(l)))
        Next
        modulos.Append("01010")
        For i As Integer = 7 To 12
            modulos.Append(Complemento(CodigoL(Val(numero(i)))))
        Next
        modulos.Append("101")

        ' Runs of equal modules become the alternating bar and space widths, starting with a bar.
        Dim anchos As New List(Of Integer)
        Dim s As String = modulos.ToString
        Dim inicio As Integer = 0
        For i As Integer = 1 To s.Length
            If i = s.Length OrElse s(i) <> s(inicio) Then
                anchos.Add((i - inicio) * Modulo)
                inicio = i
            End If
        Next
        Return Code39.Dibujar(anchos, 9 * Modulo)
    End Function

    Private Shared Function Complemento(ByVal m As String) As String
        Return m.Replace("0", "x").Replace("1", "0").Replace("x", "1")
    End Function

End Class
