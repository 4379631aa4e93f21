''' <summary>
''' Checks encode against expected strings written as hex code points, covering joining forms,
''' tatweel, lam-alef ligatures and non-Arabic text passed through.
''' </summary>
Public Class ArabicPrintTests

    ' Expected text is given as the hexadecimal codes of its characters.
    <Theory>
    <InlineData("ب ببب", "FE8F 0020 FE91 FE92 FE90")>
    <InlineData("بدبءب", "FE91 FEAA FE8F FE80 FE8F")>
    <InlineData("بـب", "FE91 0640 FE90")>
    <InlineData("لا بلأ", "FEFB 0020 FE91 FEF8")>
    <InlineData("a1?", "0061 0031 003F")>
    Public Sub EncodeGivesEachLetterTheFormForItsPlaceInTheWord(ByVal text As String, ByVal codes As String)
        ' Each hex code becomes one character, so "0061 0031" becomes "a1".
        Dim expected As String = String.Concat(codes.Split(" "c).Select(Function(code) ChrW(Convert.ToInt32(code, 16))))
        Assert.Equal(expected, ArabicPrint.Encoding.encode(text))
    End Sub

End Class
