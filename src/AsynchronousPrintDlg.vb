''' <summary>
''' Prints a fixed sample receipt on an OPOS POS printer control in asynchronous mode. Loading the
''' form opens the device by the logical name held in MainDlg, claims and enables it, turns on async
''' output and registers a logo bitmap. Closing the form undoes these steps in reverse order. The
''' button queues the whole receipt inside one transaction, and the control's events report the
''' outcome later.
''' </summary>
Public Class AsynchronousPrintDlg

    Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) _
       Handles Button1.Click

        ' Current date and time
        Dim stDate As String
        ' Assigning DateTime.Now to a String converts it implicitly, using the current culture's
        ' date and time format.
        stDate = DateTime.Now

        'Print data
        Dim esc As String
        Dim logo, telephone, thanks, dateLine As String
        ' Character 27 (ESC) starts each UnifiedPOS escape sequence in the print data: |1B prints
        ' bitmap 1, which is registered at load; |rA right-aligns a line and |cA centers it.
        esc = Chr(27)
        logo = esc + "|1B" + vbLf + vbLf
        telephone = esc + "|rATEL (123)-456-7890" + vbLf + vbLf + vbLf
        thanks = esc + "|cAThank you for coming to our shop!" + vbLf
        dateLine = esc + "|cA" + stDate + vbCr + vbLf + vbCr + vbLf

        ' TransactionPrint
        AxOPOSPOSPrinter1.TransactionPrint(PTR_S_RECEIPT, _
           PTR_TP_TRANSACTION)

        '  Printing logo data 
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, logo)

        ' Printing telephone data 
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, telephone)

        ' Printing RecLegend
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, thanks)

        ' Printing date
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, dateLine)

        ' Printing items
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, _
           "Chicken                             $10.00" + vbCr + vbLf)
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, _
           "Hamburger                           $20.00" + vbCr + vbLf)
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, _
           "Pizza                               $30.00" + vbCr + vbLf)
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, _
           "Lemons                              $40.00" + vbCr + vbLf)
        ' The item prices add up to 10+20+30+40+50 = 150.00. Tax at 5% is 7.50, giving a total of
        ' 157.50, and a payment of 200.00 leaves 42.50 change. All of these are literal text, not
        ' computed.
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, _
           "Drink                               $50.00" + vbCr + vbLf + vbCr + vbLf)

        ' Printing price total
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, _
           "Excluded tax                       $150.00" + vbCr + vbLf)
        ' |uC underlines this line and |bC plus |2C make the total bold and double-width. The
        ' barcode printed after it is 40 high and as wide as RecLineWidth, and |fP then feeds and
        ' cuts the paper.
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, _
           esc + "|uCTax(5%)                              $7.50" + vbCr + vbLf)

        ' Printing Bold Price total
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, _
           esc + "|bC" + esc + "|2CTotal         $157.50" + vbCr + vbLf + vbCr + vbLf)

        ' Printing Payment and Change
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, _
           "Payment                            $200.00" + vbCr + vbLf)
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, _
           "Change                              $42.50" + vbCr + vbLf + vbCr + vbLf)

        ' Print barcode
        AxOPOSPOSPrinter1.PrintBarCode(PTR_S_RECEIPT, _
           "012345678901", _
           108, _
           40, _
           AxOPOSPOSPrinter1.RecLineWidth, _
           -2, _
           -13)

        ' Feed and cut paper.
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, esc + "|fP")

        ' PrintEnd
        AxOPOSPOSPrinter1.TransactionPrint(PTR_S_RECEIPT, _
           PTR_TP_NORMAL)

        ' ResultCode is checked only once, after the closing TransactionPrint. On a nonzero code,
        ' ClearOutput discards the output that is still buffered.
        If (AxOPOSPOSPrinter1.ResultCode <> 0) Then
            MessageBox.Show("POS Printer can't use", _
               "Asynchronous Print", _
                    MessageBoxButtons.OK)
            AxOPOSPOSPrinter1.ClearOutput()
            Return
        End If

    End Sub

    Private Sub AsynchronousPrintDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim rc As Integer
            ' Any nonzero code from Open disables the button, so printing is never attempted on a
            ' device that isn't open.
            rc = AxOPOSPOSPrinter1.Open(MainDlg.strLDN)
            If (rc <> 0) Then
                Button1.Enabled = False
                MessageBox.Show("Open failed", "START", MessageBoxButtons.OK)
                Return
            End If

            ' The claim waits up to 1000 ms for exclusive access. If it fails, the device that was
            ' already opened is closed before returning.
            rc = AxOPOSPOSPrinter1.ClaimDevice(1000)
            If (rc <> 0) Then
                AxOPOSPOSPrinter1.Close()
                Button1.Enabled = False
                MessageBox.Show("ClaimDevice failed", _
                       "START", _
                       MessageBoxButtons.OK)
                Return
            End If

            ' The device must be enabled before it can print. With AsyncMode on, print calls
            ' return once the data is queued, and OutputCompleteEvent or ErrorEvent reports the
            ' result.
            AxOPOSPOSPrinter1.DeviceEnabled = True

            AxOPOSPOSPrinter1.AsyncMode = True

            AxOPOSPOSPrinter1.RecLetterQuality = True


            ' Registers Logo.bmp as bitmap 1 for the receipt station, printed as is and centered
            ' wherever |1B appears.
            AxOPOSPOSPrinter1.SetBitmap(1, _
               PTR_S_RECEIPT, _
               ".\\Logo.bmp", _
               PTR_BM_ASIS, _
               PTR_BM_CENTER)

        Catch ex As Exception
            ' An exception at any start-up step, including SetBitmap after the device is enabled,
            ' also disables the button.
            Button1.Enabled = False
            MessageBox.Show("Start OPOS ERROR : " + ex.ToString, _
                   "START", _
                   MessageBoxButtons.OK)
        End Try



    End Sub

    Private Sub AsynchronousPrintDlg_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        ' The order is disable, then release the claim, then close, which is the reverse of
        ' start-up.
        AxOPOSPOSPrinter1.DeviceEnabled = False


        AxOPOSPOSPrinter1.ReleaseDevice()


        AxOPOSPOSPrinter1.Close()

    End Sub

    ' Event handler of OutputComplete
    Private Sub AxOPOSPOSPrinter1_OutputCompleteEvent(ByVal sender As System.Object, _
       ByVal e As AxOposPOSPrinter_CCO._IOPOSPOSPrinterEvents_OutputCompleteEventEvent) _
              Handles AxOPOSPOSPrinter1.OutputCompleteEvent

        ' outputID identifies the asynchronous request that has finished.
        MessageBox.Show("Complete printing " & e.outputID, _
           "OutputComplete")

    End Sub

    Private Sub AxOPOSPOSPrinter1_StatusUpdateEvent(ByVal sender As System.Object, _
       ByVal e As AxOposPOSPrinter_CCO._IOPOSPOSPrinterEvents_StatusUpdateEventEvent) _
              Handles AxOPOSPOSPrinter1.StatusUpdateEvent

        Dim buttonFlag As Boolean
        buttonFlag = True

        ' Status data 11 or 24 disables the print button, and any other status update enables it
        ' again.
        Select Case e.data
            Case 11, _
                 24
                buttonFlag = False
            Case Else
        End Select

        Button1.Enabled = buttonFlag

    End Sub

    Private Sub AxOPOSPOSPrinter1_ErrorEvent(ByVal sender As System.Object, _
       ByVal e As AxOposPOSPrinter_CCO._IOPOSPOSPrinterEvents_ErrorEventEvent) _
              Handles AxOPOSPOSPrinter1.ErrorEvent

        ' Display status
        MessageBox.Show("Printer Error." + vbCrLf + vbCrLf + _
           "ResultCode = " & e.resultCode & vbCrLf + _
           "ResultCodeExtended = " & e.resultCodeExtended, _
           "ErrorEvent")

    End Sub

End Class
