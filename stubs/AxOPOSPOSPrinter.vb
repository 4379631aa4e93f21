' Stand-in for the receipt printer device and its OPOS ActiveX control. There is no COM and no
' printer here: this plain Windows Forms control models the one printer "PP Demo" with the OPOS
' result codes, and writes its paper to standard output.

Namespace AxOposPOSPrinter_1_8_Lib

    Public Class _IOPOSPOSPrinterEvents_StatusUpdateEventEvent
        Public data As Integer

        Public Sub New(ByVal data As Integer)
            Me.data = data
        End Sub
    End Class

    Public Class AxOPOSPOSPrinter
        Inherits Control
        Implements ISupportInitialize

        Public Event StatusUpdateEvent(ByVal sender As Object, ByVal e As _IOPOSPOSPrinterEvents_StatusUpdateEventEvent)

        Private isOpen, isClaimed, isEnabled As Boolean
        Private result As Integer
        ' Output held back by a transaction; Nothing while none is open.
        Private held As StringBuilder

        Public Property OcxState As AxHost.State
        Public Property CharacterSet As Integer = 437
        Public Property MapMode As Integer
        Public Property RecLetterQuality As Boolean

        Public ReadOnly Property ResultCode As Integer
            Get
                Return result
            End Get
        End Property

        Public ReadOnly Property CapRecPresent As Boolean
            Get
                Return isOpen
            End Get
        End Property

        Public ReadOnly Property CapRecBitmap As Boolean
            Get
                Return isOpen
            End Get
        End Property

        Public ReadOnly Property CapRecBarCode As Boolean
            Get
                Return isOpen
            End Get
        End Property

        Public ReadOnly Property CapRecPapercut As Boolean
            Get
                Return isOpen
            End Get
        End Property

        Public ReadOnly Property RecLineChars As Integer
            Get
                Return 42
            End Get
        End Property

        Public ReadOnly Property RecLinesToPaperCut As Integer
            Get
                Return 4
            End Get
        End Property

        Public Property DeviceEnabled As Boolean
            Get
                Return isEnabled
            End Get
            Set(ByVal value As Boolean)
                Run(103, Sub() isEnabled = value)
            End Set
        End Property

        Public Function Open(ByVal DeviceName As String) As Integer
            If DeviceName = "PP Demo" Then
                isOpen = True
                result = 0
            Else
                result = 109
            End If
            Return result
        End Function

        Public Function ClaimDevice(ByVal Timeout As Integer) As Integer
            Return Run(101, Sub() isClaimed = True)
        End Function

        Public Function ReleaseDevice() As Integer
            Return Run(103, Sub()
                                isClaimed = False
                                isEnabled = False
                            End Sub)
        End Function

        Public Function Close() As Integer
            Return Run(101, Sub()
                                isOpen = False
                                isClaimed = False
                                isEnabled = False
                                held = Nothing
                            End Sub)
        End Function

        Public Function PrintNormal(ByVal Station As Integer, ByVal Data As String) As Integer
            Dim page As Encoding = Encoding.GetEncoding(CharacterSet)
            Return Run(105, Sub() Output(page.GetString(page.GetBytes(Data))))
        End Function

        Public Function PrintBarCode(ByVal Station As Integer, ByVal Data As String, ByVal Symbology As Integer, ByVal Height As Integer, ByVal Width As Integer, ByVal Alignment As Integer, ByVal TextPosition As Integer) As Integer
            Return Run(105, Sub() Output("[bar code " & Symbology & ": " & Data & "]" & vbCrLf))
        End Function

        Public Function CutPaper(ByVal Percentage As Integer) As Integer
            Return Run(105, Sub() Output("[cut " & Percentage & "%]" & vbCrLf))
        End Function

        ' Control 11 starts holding the output back; 12 writes all that was held at once.
        Public Function TransactionPrint(ByVal Station As Integer, ByVal Control As Integer) As Integer
            Return Run(105, Sub()
                                If Control = 11 Then
                                    held = New StringBuilder()
                                ElseIf held IsNot Nothing Then
                                    Console.Write(held.ToString())
                                    held = Nothing
                                End If
                            End Sub)
        End Function

        ' The device side reports a status code, such as 11 cover open or 24 paper empty.
        Public Sub ReportStatus(ByVal data As Integer)
            RaiseEvent StatusUpdateEvent(Me, New _IOPOSPOSPrinterEvents_StatusUpdateEventEvent(data))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' Runs action when the device is open and, as far as needs asks (103 claimed, 105 enabled),
        ' claimed and enabled; returns the OPOS code of the first missing step, or 0, and leaves it
        ' in ResultCode.
        Private Function Run(ByVal needs As Integer, ByVal action As Action) As Integer
            If Not isOpen Then
                result = 101
            ElseIf needs >= 103 AndAlso Not isClaimed Then
                result = 103
            ElseIf needs >= 105 AndAlso Not isEnabled Then
                result = 105
            Else
                action()
                result = 0
            End If
            Return result
        End Function

        Private Sub Output(ByVal text As String)
            If held Is Nothing Then
                Console.Write(text)
            Else
                held.Append(text)
            End If
        End Sub
    End Class

End Namespace
