' Prints a fixed sample receipt on an OPOS POS printer as one transaction. The Load handler opens
' the logical device named by MainDlg.strLDN, claims it for up to 1000 ms and enables it,
' disabling Button1 on any failure. Button1_Click queues the header, items, totals and a paper
' cut, then ends the transaction so the printer receives them together. Closed disables, releases
' and closes the device in the reverse of Load's order.
Imports VB.NET_Sample.MainDlg
Public Class TransactionPrintDlg

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim CommandESC As String
        Dim telephone As String
        Dim thanks As String
        Dim dateLine As String
        ' The time is formatted once with the current culture and reused in the date line.
        Dim date1 As String = System.DateTime.Now

        CommandESC = Chr(27)
        ' Header lines are prebuilt with OPOS escape sequences: ESC|rA right-aligns the phone
        ' number, and ESC|cA centers the thanks and date lines.
        telephone = CommandESC & "|rATEL (123)-456-7890" & vbLf & vbLf & vbLf
        thanks = CommandESC & "|cAThank you for coming to our shop!" & vbLf
        dateLine = CommandESC & "|cA" & date1 & vbCrLf & vbCrLf

        ' In TransactionPrint :Output rec data
        AxOPOSPOSPrinter1.TransactionPrint(OPOS_xPrinter_Const.PTR_S_RECEIPT, OPOS_xPrinter_Const.PTR_TP_TRANSACTION)
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, telephone)
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, thanks)
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, dateLine)

        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, "Chicken                             $10.00" & vbCrLf)
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, "Hamburger                           $20.00" & vbCrLf)
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, "Pizza                               $30.00" & vbCrLf)
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, "Lemons                              $40.00" & vbCrLf)
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, "Drink                               $50.00" & vbCrLf & vbCrLf)

        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, "Excluded tax                       $150.00" & vbCrLf)
        ' ESC|uC underlines the tax line, and ESC|bC plus ESC|2C make the total bold and double
        ' wide, so its padding is shorter. The amounts are fixed text: 5% of 150.00 is 7.50, the
        ' total is 157.50, and 200.00 paid gives 42.50 change.
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, CommandESC & "|uCTax(5%)                              $7.50" & vbCrLf)
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, CommandESC & "|bC" & CommandESC & "|2CTotal         $157.50" & vbCrLf & vbCrLf)

        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, "Payment                            $200.00" & vbCrLf)
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, "Change                              $42.50" & vbCrLf & vbCrLf)

        ' Receipt Paper Cut
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, CommandESC & "|fP")

        ' Execute TransactionPrint
        AxOPOSPOSPrinter1.TransactionPrint(PTR_S_RECEIPT, PTR_TP_NORMAL)
        ' The ESC|fP cut is queued inside the transaction, so it follows the last line. A nonzero
        ' ResultCode after the transaction ends means the batch failed, and ClearOutput discards
        ' whatever is still queued.
        If 0 <> AxOPOSPOSPrinter1.ResultCode Then
            MessageBox.Show("POS Printer can't use", "Transaction Print", MessageBoxButtons.OK)
            AxOPOSPOSPrinter1.ClearOutput()
        End If
    End Sub

    Private Sub TransactionPrintDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each step must succeed before the next; a failure disables Button1 so no print can be
        ' attempted.
        Try
            ' Open device
            If 0 <> AxOPOSPOSPrinter1.Open(MainDlg.strLDN) Then
                Button1.Enabled = False
                MessageBox.Show("This device(" + MainDlg.strLDN + ") has not been registered, or cannot use.")
                Return
            End If

            ' Claim device
            If 0 <> AxOPOSPOSPrinter1.ClaimDevice(1000) Then
                ' Open succeeded, so the device is closed again before returning.
                AxOPOSPOSPrinter1.Close()
                Button1.Enabled = False
                MessageBox.Show("ClaimDevice failed", "START", MessageBoxButtons.OK)
                Return
            End If

            ' Enable device
            AxOPOSPOSPrinter1.DeviceEnabled = True
        Catch objException As System.Exception
            Button1.Enabled = False
            MessageBox.Show("Start OPOS ERROR : " + objException.ToString(), "START", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Undoes Load in reverse order, freeing the printer for other dialogs.
    ''' </summary>
    Private Sub TransactionPrintDlg_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Disable device
        AxOPOSPOSPrinter1.DeviceEnabled = False

        ' Release device
        AxOPOSPOSPrinter1.ReleaseDevice()

        ' Close device
        AxOPOSPOSPrinter1.Close()
    End Sub
End Class
