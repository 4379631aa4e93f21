''' <summary>
''' Drives Form1 through its buttons and printer status reports, then checks what it logs and shows
''' and what the printer writes to standard output. Click points Console.Out at a Paper that records
''' each Write separately, so tests can count writes as well as read the text. Printing needs the
''' device open, claimed and enabled, so each printing test clicks CmdOpen first in its own Click.
''' </summary>
Public Class Form1Tests

    ' What the stand-in printer writes to standard output, one entry a write.
    Private Class Paper
        Inherits StringWriter

        ''' <summary>
        ''' A transaction's end writes all held text in one call, so each held receipt is one entry.
        ''' </summary>
        Public ReadOnly Writes As New List(Of String)

        Public Overrides Sub Write(ByVal value As String)
            Writes.Add(value)
            MyBase.Write(value)
        End Sub
    End Class

    ' Form1 as the program creates and shows it: a button clicks only on a shown form.
    Private Shared Function Shown() As Form1
        Dim form As New Form1()
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' The Finally restores the previous writer even when a click throws.
    ''' </summary>
    Private Shared Function Click(ByVal ParamArray buttons() As Button) As Paper
        Dim paper As New Paper()
        Dim saved As TextWriter = Console.Out
        Console.SetOut(paper)
        Try
            For Each button As Button In buttons
                button.PerformClick()
            Next
        Finally
            Console.SetOut(saved)
        End Try
        Return paper
    End Function

    ''' <summary>
    ''' Gives the bytes as dash-separated hex, so output is compared byte for byte.
    ''' </summary>
    Private Shared Function CodePage864(ByVal text As String) As String
        Return BitConverter.ToString(Encoding.GetEncoding(864).GetBytes(text))
    End Function

    <Fact>
    Public Sub ShowsTheArabicSampleFromItsResources()
        Using form As Form1 = Shown()
            Assert.Equal("السلام عليكم", form.TextBox2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OpenThenCloseLogTheirResultCodes()
        Using form As Form1 = Shown()
            Click(form.CmdOpen, form.CmdClose)
            ' CmdClose's entries reverse CmdOpen's: disable, release, then close.
            Assert.Equal({"Open-->  0", "ClaimDevice-->  0", ".DeviceEnabled--> True",
                          ".DeviceEnabled--> False", "ReleaseDevice-->  0", "Close-->  0"},
                         form.List1.Items.Cast(Of String)())
        End Using
    End Sub

    <Theory>
    <InlineData(11, "Printer cover is open.")>
    <InlineData(12, "Printer cover is close.")>
    <InlineData(24, "No receipt paper.")>
    <InlineData(25, "Receipt paper is ok.(Near Empty)")>
    <InlineData(26, "Receipt paper is ok.")>
    Public Sub StatusCodeShowsItsMessageAndAnUnlistedCodeLeavesIt(ByVal code As Integer, ByVal message As String)
        Using form As Form1 = Shown()
            form.OPOSPOSPrinter1.ReportStatus(code)
            ' Code 41 is not among the tested codes, so the text must still show the first code's
            ' message.
            form.OPOSPOSPrinter1.ReportStatus(41)
            Assert.Equal(message, form.TxtPPStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TransactionPrintWritesEachReceiptOnlyWhenItsTransactionEnds()
        Using form As Form1 = Shown()
            Click(form.CmdOpen)
            Dim paper As Paper = Click(form.CmdTrans)
            ' Three entries means three receipts, each held and flushed as one Write.
            Assert.Equal(3, paper.Writes.Count)
            For Each receipt As String In paper.Writes
                ' Multiline lets ^ and $ match at each line; \r sits before $ because lines end in
                ' CrLf. Twenty items total $600.00, and 5.0% of that is $30.00, giving $630.00.
                Assert.Equal(20, Regex.Matches(receipt, "^[a-z]+ +\$[1-5]0\.00\r$", RegexOptions.Multiline).Count)
                Assert.Contains("Before adding tax" & Space(18) & "$600.00", receipt)
                Assert.Contains("tax   5.0%" & Space(26) & "$30.00", receipt)
                Assert.Contains("total" & Space(9) & "$630.00", receipt)
                Assert.Contains("[bar code 104: 4902720005074]", receipt)
                Assert.EndsWith("[cut 100%]" & vbCrLf, receipt)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub PrintNormalWritesTheTextUnderCodePage864()
        Using form As Form1 = Shown()
            Click(form.CmdOpen)
            Dim page As Encoding = Encoding.GetEncoding(864)
            ' This matches PrintNormal only when the form sets CharacterSet to 864.
            Assert.Equal(page.GetString(page.GetBytes(form.TextBox2.Text)), Click(form.Button1).ToString())
        End Using
    End Sub

    <Fact>
    Public Sub ArabicPrintWritesTheJoinedTextReversed()
        Using form As Form1 = Shown()
            Click(form.CmdOpen)
            Assert.Equal("EF-E3-EA-E4-D9-20-EF-9E-D3-E4-C7", CodePage864(Click(form.cmdArabic).ToString()))
        End Using
    End Sub

    <Fact>
    Public Sub TransactionArabicWritesTwoCopiesWhenItsTransactionEnds()
        Using form As Form1 = Shown()
            Click(form.CmdOpen)
            Dim paper As Paper = Click(form.cmdTransArabic)
            ' One entry holding the sequence twice shows both copies were flushed together.
            Assert.Equal(1, paper.Writes.Count)
            Assert.Equal("EF-E3-EA-E4-D9-20-EF-9E-D3-E4-C7-EF-E3-EA-E4-D9-20-EF-9E-D3-E4-C7", CodePage864(paper.Writes(0)))
        End Using
    End Sub

End Class
