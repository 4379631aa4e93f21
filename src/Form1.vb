Option Strict Off
Option Explicit On 

Public Class Form1

    ''' <summary>
    ''' Teardown runs in reverse of the open sequence: disable, release the claim, then close. Each
    ''' Str() logs the result code returned by that call.
    ''' </summary>
    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click

        With OPOSPOSPrinter1
            .DeviceEnabled = False
            AddList1(".DeviceEnabled--> " & Str(.DeviceEnabled))
            AddList1("ReleaseDevice--> " & Str(.ReleaseDevice))
            AddList1("Close--> " & Str(.Close))
        End With
    End Sub

    ''' <summary>
    ''' Opens, claims and enables the printer named in TextBox1. Each ResultCode test checks the
    ''' step just before it, so a failure stops the chain before a later step runs on a device that
    ''' isn't ready.
    ''' </summary>
    Private Sub CmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOpen.Click

        Dim sPPDev As String

        sPPDev = TextBox1.Text
        List1.Refresh()

        With OPOSPOSPrinter1

            AddList1("Open--> " & Str(.Open(sPPDev)))
            If .ResultCode = 0 Then
                ' 1000 is the claim timeout in milliseconds.
                AddList1("ClaimDevice--> " & Str(.ClaimDevice(1000)))
            Else
                MsgBox("Fails to open the device." & sPPDev)
                Exit Sub
            End If

            If .ResultCode = 0 Then
                .DeviceEnabled = True
                AddList1(".DeviceEnabled--> " & Str(.DeviceEnabled))
            Else
                MsgBox("Fails to claim the device." & sPPDev)
                Exit Sub
            End If

            If .ResultCode = 0 Then
                ' MapMode sets the unit for later sizes, such as the "|50uF" feed and the barcode
                ' height and width.
                .MapMode = 4
                .RecLetterQuality = True
            Else
                MsgBox("Disable to use the device." & sPPDev)
                Exit Sub
            End If
        End With

    End Sub

    ''' <summary>
    ''' Only the cover and receipt paper codes below change the status box. Any other code leaves
    ''' the last message showing.
    ''' </summary>
    Private Sub OPOSPOSPrinter1_StatusUpdateEvent(ByVal sender As Object, ByVal e As AxOposPOSPrinter_1_8_Lib._IOPOSPOSPrinterEvents_StatusUpdateEventEvent) Handles OPOSPOSPrinter1.StatusUpdateEvent
        Dim sAnnounce As String
        sAnnounce = ""
        Select Case e.data
            Case 11
                sAnnounce = "Printer cover is open."
            Case 12
                sAnnounce = "Printer cover is close."
            Case 24
                sAnnounce = "No receipt paper."
            Case 26
                sAnnounce = "Receipt paper is ok."
            Case 25
                sAnnounce = "Receipt paper is ok.(Near Empty)"
        End Select

        If sAnnounce <> "" Then
            TxtPPStatus.Text = sAnnounce
        End If
    End Sub

    Private Sub AddList1(ByVal ss As String)

        '***********************************************************************
        ' Add string to ListBox1
        '
        '***********************************************************************
        List1.Items.Add(ss)

    End Sub
    ''' <summary>
    ''' Example: width 42, "apples" (6) and "$10.00" (6) give 30 spaces between them. If the two
    ''' together are wider than the line, no space is put in.
    ''' </summary>
    Private Function MakePrintString(ByVal lRecLineChars As Long, ByVal sBuf As String, ByVal sPrice As String) As String
        'called by CmdTrans_Click()
        '
        'lRecLineChars : Width of a line by letters.  It is depending upon printer types and device states 
        '                         that the printer is narrow or normal. This parameter must be checked 
        '                         before this procedure.
        'sBuf : Product name
        'sPrice : Unit price*Quantity
        '
        '
        'Make a print line. A price is printed on just right of a line with spaces. 
        'Product name is printed on left. If spaces are less than 1, product name and 
        'a price are added without space.
        '
        If lRecLineChars < Len(sBuf) + Len(sPrice) Then
            '
            'Product name + price > width of line
            '
            MakePrintString = sBuf & sPrice
        Else
            '
            'Product name + price < width of line
            '
            MakePrintString = sBuf & Space(lRecLineChars - (Len(sBuf) + Len(sPrice))) & sPrice
        End If

    End Function

    ''' <summary>
    ''' CharacterSet is set before printing because the encoded text is meant for code page 864. The
    ''' encoded string is reversed because the printer lays characters out left to right.
    ''' </summary>
    Private Sub cmdArabic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdArabic.Click
        ' Explicitly specify the character set that you intend to use
        OPOSPOSPrinter1.CharacterSet = 864
        ' Fetch the text from a text box into a temporary 
        Dim data As String = TextBox2.Text
        ' Encode the text with the ArabicPrint library
        Dim encoded As String = ArabicPrint.Encoding.encode(data)
        ' Now reverse a copy of the string
        data = ArabicPrint.ReverseString.reverseStringLeftToRight(encoded)
        ' Finally, print the string
        OPOSPOSPrinter1.PrintNormal(2, data)
    End Sub

    ''' <summary>
    ''' Both copies of the text are queued inside one transaction and go to the printer together
    ''' when it ends.
    ''' </summary>
    Private Sub cmdTransArabic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTransArabic.Click
        'Check if the printer has a Receipt Station.
        With OPOSPOSPrinter1
            If .CapRecPresent = False Then
                MsgBox("This Printer doesn't have Receipt Station.", vbExclamation)
                Exit Sub
            End If

            '
            'Begin transaction.
            '
            .TransactionPrint(2, 11)
            If .ResultCode <> 0 Then
                MsgBox("Cannot use a POS Printer.", vbExclamation)
                Exit Sub
            End If

            ' The character set is changed only after the transaction has begun, so a failed start
            ' leaves it as it was.
            OPOSPOSPrinter1.CharacterSet = 864
            ' Fetch the text from a text box into a temporary 
            Dim data As String = TextBox2.Text
            ' Encode the text with the ArabicPrint library
            Dim encoded As String = ArabicPrint.Encoding.encode(data)
            ' Now reverse a copy of the string
            data = ArabicPrint.ReverseString.reverseStringLeftToRight(encoded)
            ' Finally, print the string
            OPOSPOSPrinter1.PrintNormal(2, data)

            ' data now holds the reversed copy, so the raw text is read again before the second
            ' encode.
            data = TextBox2.Text
            ' Encode the text with the ArabicPrint library
            encoded = ArabicPrint.Encoding.encode(data)
            ' Now reverse a copy of the string
            data = ArabicPrint.ReverseString.reverseStringLeftToRight(encoded)
            ' Finally, print the string
            OPOSPOSPrinter1.PrintNormal(2, data)
            ' 
            ' End the transaction and start a normal print job.
            '
            .TransactionPrint(2, 12)
            If .ResultCode <> 0 Then
                MsgBox("TransactionPrint failed!! result code=" & Str(.ResultCode))
                Exit Sub
            End If


        End With
    End Sub

    ''' <summary>
    ''' Prints three sample receipts, each one in its own transaction. Lines queued in a transaction
    ''' are printed only when it is ended.
    ''' </summary>
    Private Sub CmdTrans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdTrans.Click

        Dim sText As String
        Dim sKey As String
        Dim sDate As String
        Dim i, iCounter As Integer
        Dim lTotal As Long
        Dim sProductName(5) As String
        Dim iPrice(5) As Integer
        Dim sDollar As String, sPrintString As String, sProductPrice As String
        Dim SCrLf As String
        Dim sESC As String

        SCrLf = vbCrLf            'Carrier Return and Linefeed
        sESC = Chr(27)
        'Check if the printer has a Receipt Station.
        With OPOSPOSPrinter1
            If .CapRecPresent = False Then
                MsgBox("This Printer doesn't have Receipt Station.", vbExclamation)
                Exit Sub
            End If

            '
            'These data is an example. Usually this data is taken from a data file or so on.
            '
            sKey = "4902720005074"                      'bar code data
            sProductName(0) = "apples"                  '1st product
            iPrice(0) = 10
            sProductName(1) = "grapes"                  '2nd prduct
            iPrice(1) = 20
            sProductName(2) = "bananas"                 '3rd product
            iPrice(2) = 30
            sProductName(3) = "lemons"                  '4th product
            iPrice(3) = 40
            sProductName(4) = "oranges"                 '5th product
            iPrice(4) = 50

            '
            'Dollar maek of yen is "\". Mark of Korean Wong is "\". Mark of Others is "$".
            '
            Select Case OPOSPOSPrinter1.CharacterSet

                ' Option Strict Off lets these string cases match the numeric CharacterSet.
                Case "932"            'CS_MSKANJI AS 932
                    sDollar = "\"
                Case "949"
                    sDollar = "\"
                Case Else
                    sDollar = "$"   ' Others 
            End Select

            '
            'Print this repeatedly three times
            '
            For iCounter = 1 To 3
                '
                'Begin a transaction.
                '
                .TransactionPrint(2, 11)
                ' If the transaction can't begin, nothing more is printed for this or any later
                ' copy.
                If .ResultCode <> 0 Then
                    MsgBox("Cannot use a POS Printer.", vbExclamation)
                    Exit Sub
                End If

                sDate = Format(Now(), "MMMM dd, yyyy  hh:mm")
                'Print a logo image if the printer has the function.
                If .CapRecBitmap = True Then
                    ' "|1B" prints stored bitmap number 1.
                    .PrintNormal(2, sESC & "|1B") 'Print a logo image
                End If

                'Print date and addresses
                .PrintNormal(2, sESC & "|N123xxstreet,xxxcity,xxxxstate " & SCrLf)
                ' "|rA" right-aligns this line, and "|cA" below centers the date.
                .PrintNormal(2, sESC & "|rATEL 9999-99-9999   C#2" & SCrLf)
                .PrintNormal(2, SCrLf & SCrLf)
                .PrintNormal(2, sESC & "|cA" & sDate & SCrLf)
                .PrintNormal(2, SCrLf & SCrLf)

                'Print product names and prices
                lTotal = 0
                ' lTotal is reset once per copy, and the four product loops below each add every
                ' price. That gives 4 × 150 = 600 before tax.
                For i = 0 To 4
                    ' After a print call fails, this check also makes each later product loop exit
                    ' at once.
                    If .ResultCode <> 0 Then
                        Exit For        'if error
                    End If
                    sText = sProductName(i)
                    lTotal = lTotal + iPrice(i)
                    ' Example: 10 formats as "10.00", printed as "$10.00" unless the character set
                    ' is 932 or 949.
                    sProductPrice = sDollar & LTrim(Format(iPrice(i), "#.00"))
                    sPrintString = MakePrintString(.RecLineChars, sText, sProductPrice)
                    .PrintNormal(2, sPrintString & SCrLf)
                Next

                For i = 0 To 4
                    If .ResultCode <> 0 Then
                        Exit For        'if error
                    End If
                    sText = sProductName(i)
                    lTotal = lTotal + iPrice(i)
                    sProductPrice = sDollar & LTrim(Format(iPrice(i), "#.00"))
                    sPrintString = MakePrintString(.RecLineChars, sText, sProductPrice)
                    .PrintNormal(2, sPrintString & SCrLf)
                Next

                For i = 0 To 4
                    If .ResultCode <> 0 Then
                        Exit For        'if error
                    End If
                    sText = sProductName(i)
                    lTotal = lTotal + iPrice(i)
                    sProductPrice = sDollar & LTrim(Format(iPrice(i), "#.00"))
                    sPrintString = MakePrintString(.RecLineChars, sText, sProductPrice)
                    .PrintNormal(2, sPrintString & SCrLf)
                Next

                For i = 0 To 4
                    If .ResultCode <> 0 Then
                        Exit For        'if error
                    End If
                    sText = sProductName(i)
                    lTotal = lTotal + iPrice(i)
                    sProductPrice = sDollar & LTrim(Format(iPrice(i), "#.00"))
                    sPrintString = MakePrintString(.RecLineChars, sText, sProductPrice)
                    .PrintNormal(2, sPrintString & SCrLf)
                Next

                '
                '* Total column
                '
                .PrintNormal(2, SCrLf & SCrLf)
                sText = "Before adding tax"
                sProductPrice = sDollar & LTrim(Format(lTotal, "#.00"))
                sPrintString = MakePrintString(.RecLineChars, sText, sProductPrice)
                .PrintNormal(2, sESC & "|bC" & sPrintString & SCrLf)

                '
                '* Tax column
                '
                sText = "tax   5.0%"
                ' With lTotal = 600, the tax prints as 30.00 and the total as 630.00.
                sProductPrice = sDollar & LTrim(Format(lTotal * 0.05, "#.00"))
                sPrintString = MakePrintString(.RecLineChars, sText, sProductPrice)
                .PrintNormal(2, sESC & "|N" & sESC & "|uC" & sPrintString & SCrLf)


                '
                '* Total column
                '
                sText = "total"
                sProductPrice = sDollar & LTrim(Format(lTotal * 1.05, "#.00"))
                ' "|2C" prints double width, which halves the characters per line. The width is
                ' halved to keep the price at the right edge, e.g. 42 becomes 21.
                sPrintString = MakePrintString(.RecLineChars \ 2, sText, sProductPrice)
                ' "|N" first resets the underline left on from the tax line.
                .PrintNormal(2, sESC & "|N" & sESC & "|bC" & sESC & "|2C" & sPrintString & SCrLf)


                '
                '* Deposit from a customer
                '
                sText = "Customer's payment"
                sProductPrice = sDollar & LTrim(Format(1000, "#.00"))
                sPrintString = MakePrintString(.RecLineChars, sText, sProductPrice)
                .PrintNormal(2, sESC & "|N" & sPrintString & SCrLf)

                '
                '* Change
                '
                sText = "Change"
                sProductPrice = sDollar & LTrim(Format(1000 - lTotal * 1.05, "#.00"))
                sPrintString = MakePrintString(.RecLineChars, sText, sProductPrice)
                .PrintNormal(2, sPrintString & SCrLf)

                'Feed 50 units of paper before a bar code.
                .PrintNormal(2, sESC & "|50uF")

                '
                'Print a product code
                '
                If .CapRecBarCode = True Then
                    ' The 13 digit key is printed centered, with its text below the bars.
                    .PrintBarCode(2, sKey, 104, 1000, 512, -2, -13)
                End If

                'Number of spaces before papercut
                .PrintNormal(2, sESC & "|" & .RecLinesToPaperCut & "lF")


                '
                ' Paper cut
                '
                If .CapRecPapercut = True Then
                    ' 100 requests a full cut.
                    .CutPaper(100)
                End If


                '
                ' Commit the current transaction.
                '
                .TransactionPrint(2, 12)
                ' A failed commit also stops the remaining copies.
                If .ResultCode <> 0 Then
                    MsgBox("TransactionPrint failed!! result code=" & Str(.ResultCode))
                    Exit For
                End If
            Next
        End With

    End Sub

    ''' <summary>
    ''' Prints the text under code page 864 without the encoding and reversal that cmdArabic
    ''' applies.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Explicitly specify the character set that you intend to use
        OPOSPOSPrinter1.CharacterSet = 864
        ' Fetch the text from a text box into a temporary 
        Dim data As String = TextBox2.Text
        ' Finally, print the string
        OPOSPOSPrinter1.PrintNormal(2, data)

    End Sub
End Class
