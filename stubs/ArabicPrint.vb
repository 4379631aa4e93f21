' Replacement for the ArabicPrint library, which no registry serves: it shapes Arabic letters
' into the presentation forms that code page 864 holds, and reverses text for a printer that
' lays characters out left to right.
Namespace ArabicPrint

    Public Class Encoding
        ' How many presentation forms each character from U+0621 to U+064A has, in the order
        ' isolated, final, initial, medial: 1 for hamza, 2 for letters that join only to the letter
        ' before them, 4 for letters that join on both sides, 0 for characters left as they are.
        ' Tatweel (U+0640) joins on both sides but stays as it is.
        Private Const FormCounts As String = "122224242444442222444444440000044444444224"
        Private Const Tatweel As Char = ChrW(&H640)
        Private Const Lam As Char = ChrW(&H644)
        ' The alefs that join a lam into a ligature, in the order of U+FEF5 to U+FEFC.
        Private Const LamAlefs As String = ChrW(&H622) & ChrW(&H623) & ChrW(&H625) & ChrW(&H627)

        Public Shared Function encode(ByVal text As String) As String
            Dim shaped As New System.Text.StringBuilder()
            Dim i As Integer = 0
            Do While i < text.Length
                Dim c As Char = text(i)
                Dim joinsBefore As Boolean = i > 0 AndAlso Forms(text(i - 1)) = 4 AndAlso Forms(c) >= 2
                Dim alef As Integer = If(c = Lam AndAlso i + 1 < text.Length, LamAlefs.IndexOf(text(i + 1)), -1)
                If alef >= 0 Then
                    shaped.Append(ChrW(&HFEF5 + 2 * alef + If(joinsBefore, 1, 0)))
                    i += 1
                ElseIf Forms(c) = 0 OrElse c = Tatweel Then
                    shaped.Append(c)
                Else
                    Dim joinsAfter As Boolean = Forms(c) = 4 AndAlso i + 1 < text.Length AndAlso Forms(text(i + 1)) >= 2
                    shaped.Append(ChrW(FirstForm(c) + If(joinsBefore, 1, 0) + If(joinsAfter, 2, 0)))
                End If
                i += 1
            Loop
            Return shaped.ToString()
        End Function

        Private Shared Function Forms(ByVal c As Char) As Integer
            If c < ChrW(&H621) OrElse c > ChrW(&H64A) Then Return 0
            Return AscW(FormCounts(AscW(c) - &H621)) - AscW("0"c)
        End Function

        ' The isolated form: the forms of the letters before it, counted from U+FE80.
        Private Shared Function FirstForm(ByVal c As Char) As Integer
            Dim code As Integer = &HFE80
            For letter As Integer = &H621 To AscW(c) - 1
                If letter <> AscW(Tatweel) Then code += Forms(ChrW(letter))
            Next
            Return code
        End Function
    End Class

    Public Class ReverseString
        Public Shared Function reverseStringLeftToRight(ByVal text As String) As String
            Return StrReverse(text)
        End Function
    End Class

End Namespace
