''' <summary>
''' Prints a logo and receipt through an OPOS POS printer control, choosing the path by the receipt
''' line width. The Load handler opens, claims and enables the device, and the Closed handler
''' disables, releases and closes it, so the button handler relies on running between them. On a
''' 42-character receipt the logo file is turned into a nibble-encoded string and printed twice with
''' PrintMemoryBitmap. On a 33-character receipt the file is printed directly, followed by a sample
''' sales receipt. All output is wrapped in a transaction, so nothing prints until it is ended.
''' </summary>
Public Class PrintMemoryBitmapDlg
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' ESC starts the UnifiedPOS escape sequences that are embedded in the PrintNormal text.
        Const ESC = Chr(&H1B)
        Dim iByte As Integer
        Dim byteData As Byte
        Dim iCounter As Integer
        Dim sDate As String

        sDate = CStr(Now)
        With AxOPOSPOSPrinter
            ' Starts buffering receipt output, which prints as one job when the transaction is
            ' ended at the bottom of this handler.
            .TransactionPrint(PTR_S_RECEIPT, PTR_TP_TRANSACTION)
            ' The line width selects the path; for any other width only the cut or line feed at
            ' the end is sent.
            If .RecLineChars = 42 Then
                If .CapRecPresent = False Then
                    MsgBox("This Printer doesn't have Receipt Station.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Dim Digit1 As String
                Dim Digit2 As String
                Dim LogoData As String
                Dim Pattern As String

                Me.Cursor = Cursors.WaitCursor
                '
                LogoData = ""
                Digit1 = ""
                Digit2 = ""

                FileOpen(1, Application.StartupPath + "\Logo.bmp", OpenMode.Binary, OpenAccess.Read)
                iByte = FileLen(Application.StartupPath + "\Logo.bmp")
                ' Each file byte becomes two characters: each hex digit is mapped to Chr(48 +
                ' digit value), so 0-9 become '0'-'9' and A-F become ':' to '?'. For example, 0x3A
                ' gives "3A" and then "3:". The resulting string is twice the file length.
                For iCounter = 0 To iByte - 1
                    FileGet(1, byteData)
                    ' A leading zero keeps Pattern at two digits, so Substring(1, 1) always
                    ' exists.
                    If byteData < 16 Then
                        Pattern = "0" & Hex(byteData)
                    End If
                    If byteData >= 16 Then
                        Pattern = Hex(byteData)
                    End If

                    Digit1 = Pattern.Substring(0, 1)
                    Digit1 = Chr(48 + Val("&H" + Digit1))
                    '
                    Digit2 = Pattern.Substring(1, 1)
                    Digit2 = Chr(48 + Val("&H" + Digit2))
                    LogoData = LogoData + Digit1 + Digit2
                Next
                FileClose(1)

                ' Tells the control that string data uses this nibble encoding. It is reset to 0
                ' after both calls so later text is not converted.
                .BinaryConversion = 1
                '
                .PrintMemoryBitmap(PTR_S_RECEIPT, LogoData, 1, PTR_BM_ASIS, PTR_BM_CENTER)
                If .ResultCode <> 0 Then
                    MsgBox("Cannot use PrintMemoryBitmap function.=" & .ResultCode, MsgBoxStyle.Exclamation)
                End If
                .PrintMemoryBitmap(PTR_S_RECEIPT, LogoData, 1, .RecLineWidth / 2, PTR_BM_CENTER)
                If .ResultCode <> 0 Then
                    MsgBox("Cannot use PrintMemoryBitmap function.=" & .ResultCode, MsgBoxStyle.Exclamation)
                End If
                .BinaryConversion = 0

                Me.Cursor = Cursors.Default
            ElseIf .RecLineChars = 33 Then
                ' On this path the file is sent by its path rather than being converted.
                .PrintBitmap(PTR_S_RECEIPT, (Application.StartupPath & "\Logo.bmp"), PTR_BM_ASIS, PTR_BM_CENTER)
                .PrintNormal(PTR_S_RECEIPT, ("" & vbCrLf & vbCrLf & ESC + "|rATEL (123)-456-7890" & vbLf & vbLf & vbLf))

                .PrintNormal(PTR_S_RECEIPT, (ESC + "|cAThank you for coming to our shop!" & vbCrLf))

                .PrintNormal(PTR_S_RECEIPT, (ESC + "|cA" & sDate & vbCrLf & vbCrLf))

                .PrintNormal(PTR_S_RECEIPT, ("Chicken                    $10.00" & vbCrLf))
                .PrintNormal(PTR_S_RECEIPT, ("Hamburger                  $20.00" & vbCrLf))
                .PrintNormal(PTR_S_RECEIPT, ("Pizza                      $30.00" & vbCrLf))
                .PrintNormal(PTR_S_RECEIPT, ("Lemons                     $40.00" & vbCrLf))
                .PrintNormal(PTR_S_RECEIPT, ("Drink                      $50.00" & vbCrLf & vbCrLf))
                .PrintNormal(PTR_S_RECEIPT, ("Excluded tax              $150.00" & vbCrLf))
                ' In the UnifiedPOS sequences, |rA right-aligns, |cA centres, |uC underlines, |bC
                ' sets bold and |2C sets double width.
                .PrintNormal(PTR_S_RECEIPT, (ESC + "|uCTax(5%)                     $7.50" & vbCrLf))

                .PrintNormal(PTR_S_RECEIPT, (ESC + "|cA" + ESC + "|bC" + ESC + "|2CTotal    $157.50" & vbCrLf & vbCrLf))
                .PrintNormal(PTR_S_RECEIPT, ("Payment                   $200.00" & vbCrLf))
                .PrintNormal(PTR_S_RECEIPT, ("Change                     $42.50" & vbCrLf & vbCrLf))
            End If
            ' A printer with a cutter gets the |fP cut sequence. Otherwise five blank lines are
            ' fed so the printed text clears the printer.
            If .CapRecPapercut = True Then
                .PrintNormal(PTR_S_RECEIPT, (ESC + "|fP")) 'Papercut
            Else
                .PrintNormal(PTR_S_RECEIPT, (vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf))
            End If
            ' Ending the transaction submits everything buffered since it started. On failure,
            ' ClearOutput discards the pending output.
            .TransactionPrint(PTR_S_RECEIPT, PTR_TP_NORMAL)
            If .ResultCode <> 0 Then
                MsgBox("POS Printer can't use.")
                .ClearOutput()
            End If
        End With
    End Sub


    Private Sub PrintMemoryBitmapDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AxOPOSPOSPrinter
            ' The device is opened by its logical name, claimed with a 1000 ms timeout, and then
            ' enabled before any printing.
            .Open("Unit1")
            .ClaimDevice(1000)
            .DeviceEnabled = True
            .RecLetterQuality = True
        End With
    End Sub

    Private Sub PrintMemoryBitmapDlg_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        With AxOPOSPOSPrinter
            ' Undoes the Load steps in reverse order.
            .DeviceEnabled = False
            .ReleaseDevice()
            .Close()
        End With
    End Sub

End Class
