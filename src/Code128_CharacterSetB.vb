''' <summary>
''' Code 128 barcode generator in character set B (ASCII 32 to 127), for labels and coupons: start
''' code B, one symbol per character, the modulo 103 check symbol and the stop pattern. Characters
''' outside set B are left out.
''' </summary>
Public Class Code128_CharacterSetB

    Private Const Modulo As Integer = 2

    ''' <summary>
    ''' Widths in modules of bar, space, bar, space, bar, space of the symbols 0 to 105 and of the
    ''' stop (106), which ends with a final bar.
    ''' </summary>
    Private Shared ReadOnly Patrones() As String = {
        "212222", "222122", "222221", "121223", "121322", "131222", "122213", "122312", "132212", "221213",
        "221312", "231212", "112232", "122132", "122231", "113222", "123122", "123221", "223211", "221132",
        "221231", "213212", "223112", "312131", "311222", "321122", "321221", "312212", "322112", "322211",
        "212123", "212321", "232121", "111323", "131123", "131321", "112313", "132113", "132311", "211313",
        "231113", "231311", "112133", "112331", "132131", "113123", "113321", "133121", "313121", "211331",
        "231131", "213113", "213311", "213131", "311123", "311321", "331121", "312113", "312311", "332111",
        "314111", "221411", "431111", "111224", "111422", "121124", "121421", "141122", "141221", "112214",
        "112412", "122114", "122411", "142112", "142211", "241211", "221114", "413111", "241112", "134111",
        "111242", "121142", "121241", "114212", "124112", "124211", "411212", "421112", "421211", "212141",
        "214121", "412121", "111143", "111341", "131141", "114113", "114311", "411113", "411311", "113141",
        "114131", "311141", "411131", "211412", "211214", "211232", "2331112"}

    Private Const StartB As Integer = 104
    Private Const StopCode As Integer = 106

    ''' <summary>
    ''' Image of the barcode of text. ZonaQuieta True adds the quiet zone of ten modules that a
    ''' reader needs on each side; the coupon adds its own margins.
    ''' </summary>
    Public Function Generate(ByVal text As String, Optional ByVal ZonaQuieta As Boolean = False) As Image
        Dim simbolos As New List(Of Integer)
        simbolos.Add(StartB)
        For Each c As Char In If(text, "")
            Dim v As Integer = AscW(c) - 32
            If v >= 0 And v <= 95 Then simbolos.Add(v)
        Next
        Dim suma As Integer = StartB
        For i As Integer = 1 To simbolos.Count - 1
            suma += simbolos(i) * i
        Next
        simbolos.Add(suma Mod 103)
        simbolos.Add(StopCode)

        Dim anchos As New List(Of Integer)
        For Each s As Integer In simbolos
            For Each d As Char In Patrones(s)
                anchos.Add(Val(d) * Modulo)
            Next
        Next
        Return Code39.Dibujar(anchos, If(ZonaQuieta, 10 * Modulo, 0))
    End Function

End Class
