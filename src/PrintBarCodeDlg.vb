''' <summary>
''' Demo form that prints one receipt showing each barcode symbology, then cuts the paper. The
''' printer is opened, claimed and enabled on load, and released on close.
''' </summary>
Public Class PrintBarCodeDlg

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Every call goes to the receipt station inside one transaction, so the output is held
    ''' until the closing TransactionPrint(PTR_S_RECEIPT, PTR_TP_NORMAL).
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' ESC starts each escape sequence sent through PrintNormal; here it prefixes the cut
        ' sequence.
        Dim strKey As String = Chr(27)

        ' starting to print
        AxOPOSPOSPrinter1.TransactionPrint(PTR_S_RECEIPT, PTR_TP_TRANSACTION)
        'PTR_S_RECEIPT was set with value '2' , PTR_TP_TRANSACTION was set with value '11'

        ' print BarCode of CODE39 standard
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, "Code 39" & vbCrLf)
        ' The width is the whole receipt line width, and the bar code is centered within it.
        AxOPOSPOSPrinter1.PrintBarCode(PTR_S_RECEIPT, "012378901", 108, 40, AxOPOSPOSPrinter1.RecLineWidth, -2, -13)
        'PTR_S_RECEIPT was set with value '2' , PTR_BCS_Code39 was set with 'Code 39'
        'PTR_BC_CENTER was set with value '-2' , PTR_BC_TEXT_BELOW was set with 'Below'

        ' print BarCode of CODE93 standard
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, "Code93" & vbCrLf)
        AxOPOSPOSPrinter1.PrintBarCode(PTR_S_RECEIPT, "0123765", 109, 40, AxOPOSPOSPrinter1.RecLineWidth, -2, -13)
        'PTR_S_RECEIPT was set with value '2' , PTR_BCS_Code93 was set with 'Code 93'
        'PTR_BC_CENTER was set with value '-2' , PTR_BC_TEXT_BELOW was set with 'Below'

        ' print BarCode of ITF standard
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, "Interleaved 2of5" & vbCrLf)
        ' ITF encodes digits in pairs, so the data needs an even digit count; "098721" has 6.
        AxOPOSPOSPrinter1.PrintBarCode(PTR_S_RECEIPT, "098721", 106, 40, AxOPOSPOSPrinter1.RecLineWidth, -2, -13)
        'PTR_S_RECEIPT was set with value '2' , PTR_BCS_ITF was set with 'ITF'
        'PTR_BC_CENTER was set with value '-2' , PTR_BC_TEXT_BELOW was set with 'Below'

        ' print BarCode of Code 128-A standard
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, "Code 128 A-Type" & vbCrLf)
        ' The leading "{A" selects the Code 128 code set named in the caption; "{B" and "{C" below
        ' do the same for sets B and C.
        AxOPOSPOSPrinter1.PrintBarCode(PTR_S_RECEIPT, "{ACODE 128", 110, 40, AxOPOSPOSPrinter1.RecLineWidth, -2, -13)
        'PTR_S_RECEIPT was set with value '2' , PTR_BCS_Code128 was set with 'Code 128'
        'PTR_BC_CENTER was set with value '-2' , PTR_BC_TEXT_BELOW was set with 'Below'

        ' print BarCode of Code 128-B standard
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, "Code 128 B-Type" & vbCrLf)
        AxOPOSPOSPrinter1.PrintBarCode(PTR_S_RECEIPT, "{BCode 128", 110, 40, AxOPOSPOSPrinter1.RecLineWidth, -2, -13)
        'PTR_S_RECEIPT was set with value '2' , PTR_BCS_Code128 was set with 'Code 128'
        'PTR_BC_CENTER was set with value '-2' , PTR_BC_TEXT_BELOW was set with 'Below'

        ' print BarCode of Code 128-C standard
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, "Code 128 C-Type" & vbCrLf)
        AxOPOSPOSPrinter1.PrintBarCode(PTR_S_RECEIPT, "{C123456", 110, 40, AxOPOSPOSPrinter1.RecLineWidth, -2, -13)
        'PTR_S_RECEIPT was set with value '2' , PTR_BCS_Code128 was set with 'Code 128'
        'PTR_BC_CENTER was set with value '-2' , PTR_BC_TEXT_BELOW was set with 'Below'

        ' print BarCode of CODABAR standard
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, "Codabar" & vbCrLf)
        AxOPOSPOSPrinter1.PrintBarCode(PTR_S_RECEIPT, "A102456A", 107, 40, AxOPOSPOSPrinter1.RecLineWidth, -2, -13)
        'PTR_S_RECEIPT was set with value '2' , PTR_BCS_Codabar was set with 'Codabar'
        'PTR_BC_CENTER was set with value '-2' , PTR_BC_TEXT_BELOW was set with 'Below'

        ' print BarCode of CODABAR standard
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, "Codabar" & vbCrLf)
        AxOPOSPOSPrinter1.PrintBarCode(PTR_S_RECEIPT, "A102456A", 107, 40, AxOPOSPOSPrinter1.RecLineWidth, -2, -13)
        'PTR_S_RECEIPT was set with value '2' , PTR_BCS_Codabar was set with 'Codabar'
        'PTR_BC_CENTER was set with value '-2' , PTR_BC_TEXT_BELOW was set with 'Below'

        'rollpaper cut
        AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, strKey & "|fP")
        'PTR_S_RECEIPT was set with value '2'

        ' finishing to print
        AxOPOSPOSPrinter1.TransactionPrint(PTR_S_RECEIPT, PTR_TP_NORMAL)
        'PTR_S_RECEIPT was set with value '2' , PTR_TP_NORMAL was set with value '12'

        If AxOPOSPOSPrinter1.ResultCode <> 0 Then
            'It is called when the printing failed.
            MessageBox.Show("POS Printer can't use", "PrintBarcode", MessageBoxButtons.OK)
            ' ResultCode reflects only the last call, the closing TransactionPrint. ClearOutput
            ' discards whatever output is still queued.
            AxOPOSPOSPrinter1.ClearOutput()
        End If

    End Sub

    ''' <summary>
    ''' Open, claim and enable run in that order. Every failure disables Button1 and stops, so
    ''' printing is reachable only once the device is enabled.
    ''' </summary>
    Private Sub PrintBarCodeDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' A nonzero result from Open means the device named by MainDlg.strLDN is not
            ' registered or cannot be used.
            If (AxOPOSPOSPrinter1.Open(MainDlg.strLDN) <> 0) Then
                'If failed, the open method, return the value except for '0', is returned.
                Button1.Enabled = False
                MessageBox.Show("This device(" + MainDlg.strLDN + ") has not been registered, or cannot use.")
                Exit Sub
            Else
                'If successful, the open method, return the value '0', is returned.
            End If

            ' Waits up to 1000 ms for exclusive access. On failure the device opened above is
            ' closed again, so it is not left open.
            If (AxOPOSPOSPrinter1.ClaimDevice(1000) <> 0) Then
                'If failed, the ClaimDevice method, return the value except for '0', is returned.
                AxOPOSPOSPrinter1.Close()
                Button1.Enabled = False
                MessageBox.Show("ClaimDevice failed", "START", MessageBoxButtons.OK)
                Exit Sub
            Else
                'If successful, the claimdevice method, return the value '0', is returned.
            End If

            'Initialize property value
            'NOTE : The order on the initialization of property is charged by POS Firm.
            AxOPOSPOSPrinter1.DeviceEnabled = True

        Catch ex As Exception
            'It is called when Non-OPOS Error occurred.
            Button1.Enabled = False
            MessageBox.Show("Start OPOS ERROR : " & ex.ToString(), "START", MessageBoxButtons.OK)
        End Try

    End Sub

    ''' <summary>
    ''' Undoes Load in reverse order: disable, release the claim, then close.
    ''' </summary>
    Private Sub PrintBarCodeDlg_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed

        AxOPOSPOSPrinter1.DeviceEnabled = False
        AxOPOSPOSPrinter1.ReleaseDevice()
        AxOPOSPOSPrinter1.Close()

    End Sub

End Class
