' Stand-in for the OPOS POS printer ActiveX control (AxOposPOSPrinter_CCO) and the receipt printer
' behind it: what it prints is appended as text to the OPOS_OUTPUT file.
Namespace AxOposPOSPrinter_CCO

    Public Class _IOPOSPOSPrinterEvents_OutputCompleteEventEvent
        Public ReadOnly outputID As Integer

        Public Sub New(outputID As Integer)
            Me.outputID = outputID
        End Sub
    End Class

    Public Class _IOPOSPOSPrinterEvents_StatusUpdateEventEvent
        Public ReadOnly data As Integer

        Public Sub New(data As Integer)
            Me.data = data
        End Sub
    End Class

    ''' <summary>
    ''' Carries only the result code and its extended code, whereas the interop event arguments of
    ''' the OPOS control also carry errorLocus and pErrorResponse, which a handler sets to choose
    ''' retry or clear, so no handler of this stub can answer an error.
    ''' </summary>
    Public Class _IOPOSPOSPrinterEvents_ErrorEventEvent
        Public ReadOnly resultCode As Integer
        Public ReadOnly resultCodeExtended As Integer

        Public Sub New(resultCode As Integer, resultCodeExtended As Integer)
            Me.resultCode = resultCode
            Me.resultCodeExtended = resultCodeExtended
        End Sub
    End Class

    ''' <summary>
    ''' Derives, through OposDevice, from Control rather than from AxHost as an ActiveX wrapper
    ''' does, so OcxState here is a plain property and restores no saved control state.
    ''' </summary>
    Public Class AxOPOSPOSPrinter
        Inherits OposStandIn.OposDevice

        Private Shared ReadOnly Symbologies As New Dictionary(Of Integer, String) From {
            {106, "ITF"}, {107, "Codabar"}, {108, "Code 39"}, {109, "Code 93"}, {110, "Code 128"},
            {201, "PDF417"}, {204, "QR Code"}}

        ' An escape sequence (ESC | digits, lower-case letters, an upper-case letter) or the NV logo
        ' command FS p n m.
        Private Shared ReadOnly Command As New Regex("\x1B\|(\d*)([a-z]*)([A-Z])|\x1Cp(.)(.)")

        Public Event OutputCompleteEvent(sender As Object, e As _IOPOSPOSPrinterEvents_OutputCompleteEventEvent)
        Public Event StatusUpdateEvent(sender As Object, e As _IOPOSPOSPrinterEvents_StatusUpdateEventEvent)
        Public Event ErrorEvent(sender As Object, e As _IOPOSPOSPrinterEvents_ErrorEventEvent)

        Public Property AsyncMode As Boolean
        Public Property RecLetterQuality As Boolean
        Public Property BinaryConversion As Integer
        Public ReadOnly Property RecLineChars As Integer
        Public ReadOnly Property CapRecPapercut As Boolean
        ''' <summary>
        ''' Always True whatever the settings, whereas the real control reports whether the receipt
        ''' station is present.
        ''' </summary>
        Public ReadOnly Property CapRecPresent As Boolean = True

        Public ReadOnly Property RecLineWidth As Integer
            Get
                Return RecLineChars * 12
            End Get
        End Property

        Private status As String
        Private inTransaction As Boolean
        Private ReadOnly transaction As New StringBuilder
        Private ReadOnly bitmaps As New Dictionary(Of Integer, String)
        ' The output IDs waiting to print in AsyncMode.
        Private ReadOnly waiting As New List(Of Integer)
        Private lastOutputID As Integer

        Protected Overrides Sub Opened()
            _RecLineChars = CInt(Setting("OPOS_REC_LINE_CHARS", "42"))
            _CapRecPapercut = Setting("OPOS_REC_PAPERCUT", "1") <> "0"
            status = Setting("OPOS_PTR_STATUS", "")
        End Sub

        Public Function TransactionPrint(station As Integer, control As Integer) As Integer
            If Ready() <> 0 Then Return ResultCode
            If control = 11 Then
                inTransaction = True
                transaction.Clear()
                Return Done(0)
            End If
            inTransaction = False
            Return Output(transaction.ToString())
        End Function

        Public Function PrintNormal(station As Integer, data As String) As Integer
            If Ready() <> 0 Then Return ResultCode
            Return Output(Render(data))
        End Function

        ''' <summary>
        ''' Station, height, width and alignment are ignored here, while the real control uses them
        ''' to size and place the bar code on the station.
        ''' </summary>
        Public Function PrintBarCode(station As Integer, data As String, symbology As Integer, height As Integer, width As Integer, alignment As Integer, textPosition As Integer) As Integer
            If Ready() <> 0 Then Return ResultCode
            If String.IsNullOrEmpty(data) OrElse Not Symbologies.ContainsKey(symbology) Then Return Done(106)
            ' Code 128 code set C encodes digits in pairs
            If symbology = 110 AndAlso data.StartsWith("{C") AndAlso Not Regex.IsMatch(data.Substring(2), "^(\d\d)+$") Then Return Done(106)
            Dim text As String = "[" & Symbologies(symbology) & " " & data & "]" & vbLf
            ' -13: the data printed as text below the bar code
            If textPosition = -13 Then text &= data & vbLf
            Return Output(text)
        End Function

        ''' <summary>
        ''' Alignment and station are ignored and the bitmap is stored as its "[bitmap W x H]" text
        ''' for ESC|#B to insert, while the real control keeps the image in the printer.
        ''' </summary>
        Public Function SetBitmap(bitmapNumber As Integer, station As Integer, fileName As String, width As Integer, alignment As Integer) As Integer
            If Ready() <> 0 Then Return ResultCode
            Dim text As String = Nothing
            If Done(ReadBitmap(fileName, width, text)) = 0 Then bitmaps(bitmapNumber) = text
            Return ResultCode
        End Function

        Public Function PrintBitmap(station As Integer, fileName As String, width As Integer, alignment As Integer) As Integer
            If Ready() <> 0 Then Return ResultCode
            Dim text As String = Nothing
            If Done(ReadBitmap(fileName, width, text)) <> 0 Then Return ResultCode
            Return Output(text & vbLf)
        End Function

        Public Function PrintMemoryBitmap(station As Integer, data As String, type As Integer, width As Integer, alignment As Integer) As Integer
            If Ready() <> 0 Then Return ResultCode
            Dim text As String = Nothing
            If Done(BitmapText(Function() Decode(data), width, text)) <> 0 Then Return ResultCode
            Return Output(text & vbLf)
        End Function

        Public Function ClearOutput() As Integer
            inTransaction = False
            transaction.Clear()
            waiting.Clear()
            Return Done(0)
        End Function

        ''' <summary>The bytes that data stands for under BinaryConversion.</summary>
        Private Function Decode(data As String) As Byte()
            Select Case BinaryConversion
                Case 1  ' nibbles: two characters 0x30 + nibble a byte
                    Return Enumerable.Range(0, data.Length \ 2).Select(Function(i) CByte((AscW(data(2 * i)) - 48) * 16 + AscW(data(2 * i + 1)) - 48)).ToArray()
                Case 2  ' decimal: three digits a byte
                    Return Enumerable.Range(0, data.Length \ 3).Select(Function(i) CByte(data.Substring(3 * i, 3))).ToArray()
                Case Else
                    Return data.Select(Function(c) CByte(AscW(c))).ToArray()
            End Select
        End Function

        Private Function ReadBitmap(fileName As String, width As Integer, ByRef text As String) As Integer
            If Not File.Exists(fileName) Then Return 109
            Return BitmapText(Function() File.ReadAllBytes(fileName), width, text)
        End Function

        ''' <summary>"[bitmap W x H]" for the image the bytes hold, scaled to width unless it is -11.</summary>
        Private Shared Function BitmapText(bytes As Func(Of Byte()), width As Integer, ByRef text As String) As Integer
            Try
                Using image As Image = Image.FromStream(New MemoryStream(bytes()))
                    Dim w As Integer = image.Width
                    Dim h As Integer = image.Height
                    If width <> -11 Then
                        h = CInt(h * width / w)
                        w = width
                    End If
                    text = "[bitmap " & w & " x " & h & "]"
                End Using
                Return 0
            Catch ex As Exception
                ' not an image, or data that does not decode
                Return 106
            End Try
        End Function

        ''' <summary>The lines data prints, escape sequences carried out.</summary>
        Private Function Render(data As String) As String
            Dim result As New StringBuilder
            Dim lines As String() = data.Replace(vbCr, "").Split(CChar(vbLf))
            For i As Integer = 0 To lines.Length - 1
                If i = lines.Length - 1 AndAlso lines(i) = "" Then Exit For
                Dim align As String = ""
                Dim line As String = Command.Replace(lines(i),
                    Function(m As Match)
                        If m.Groups(4).Success Then Return "[NV logo " & AscW(m.Groups(4).Value) & ", mode " & m.Groups(5).Value & "]"
                        Select Case m.Groups(2).Value & m.Groups(3).Value
                            Case "cA", "rA"
                                align = m.Groups(2).Value
                            Case "fP"
                                ' a printer without a cutter only feeds
                                Return If(CapRecPapercut, "[paper cut]", "")
                            Case "B"
                                Dim bitmap As String = ""
                                bitmaps.TryGetValue(CInt(m.Groups(1).Value), bitmap)
                                Return bitmap
                        End Select
                        Return ""
                    End Function)
                If align = "c" Then line = line.PadLeft((RecLineChars + line.Length) \ 2)
                If align = "r" Then line = line.PadLeft(RecLineChars)
                result.Append(line & vbLf)
            Next
            Return result.ToString()
        End Function

        ''' <summary>Prints at once, or buffers in a transaction, or queues for the message loop in AsyncMode.</summary>
        Private Function Output(text As String) As Integer
            If inTransaction Then
                transaction.Append(text)
                Return Done(0)
            End If
            If Not AsyncMode Then Return Done(Print(text))
            lastOutputID += 1
            Dim id As Integer = lastOutputID
            waiting.Add(id)
            BeginInvoke(New MethodInvoker(Sub() PrintLater(id, text)))
            Return Done(0)
        End Function

        Private Sub PrintLater(id As Integer, text As String)
            If Not waiting.Remove(id) Then Return
            If Print(text) = 0 Then
                RaiseEvent OutputCompleteEvent(Me, New _IOPOSPOSPrinterEvents_OutputCompleteEventEvent(id))
            Else
                RaiseEvent ErrorEvent(Me, New _IOPOSPOSPrinterEvents_ErrorEventEvent(114, If(status = "cover-open", 201, 203)))
            End If
        End Sub

        ''' <summary>Puts text on the paper; a cover open or an empty receipt makes it fail with 114.</summary>
        Private Function Print(text As String) As Integer
            If status = "cover-open" OrElse status = "paper-empty" Then
                RaiseEvent StatusUpdateEvent(Me, New _IOPOSPOSPrinterEvents_StatusUpdateEventEvent(If(status = "cover-open", 11, 24)))
                Return 114
            End If
            Write(text)
            Return 0
        End Function
    End Class
End Namespace
