Partial Public Class Print2DBarCodeDlg

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim szCommandEsc As String = Chr(27)
        Dim pos As AxOposPOSPrinter_CCO.AxOPOSPOSPrinter = AxOPOSPOSPrinter1

        ' PTR_TP_TRANSACTION starts buffering output as one transaction and PTR_TP_NORMAL prints
        ' it, so errors from the calls in between show up at that final call.
        pos.TransactionPrint(PTR_S_RECEIPT, PTR_TP_TRANSACTION)     'PTR_S_RECEIPT : Control code 
        ' Barcodes are printed only at a 42-column receipt width; otherwise the transaction holds
        ' just the cut or feed.
        If pos.RecLineChars = 42 Then
            'FONT-B.
            pos.PrintNormal(PTR_S_RECEIPT, "PDF417 Column=8, Cell Width=2" + vbCrLf)
            ' Symbology 201 is PDF417, -2 centers the code and -11 prints no readable text; the
            ' two numbers before them are the column count and cell width named in the caption.
            pos.PrintBarCode(PTR_S_RECEIPT, "0123456789", 201, 8, 2, -2, -11)

            pos.PrintNormal(PTR_S_RECEIPT, "PDF417 Column=8, Cell Width = 3" + vbCrLf)
            pos.PrintBarCode(PTR_S_RECEIPT, "0123456789", 201, 8, 3, -2, -11)

            pos.PrintNormal(PTR_S_RECEIPT, "PDF417 Column=4, Cell Width = 2" + vbCrLf)
            pos.PrintBarCode(PTR_S_RECEIPT, "0123456789", 201, 4, 2, -2, -11)

            pos.PrintNormal(PTR_S_RECEIPT, "PDF417 Column=4, Cell Width = 3" + vbCrLf)
            pos.PrintBarCode(PTR_S_RECEIPT, "0123456789", 201, 4, 3, -2, -11)
        End If

        ' ESC followed by |fP tells the printer to feed and cut the paper.
        If pos.CapRecPapercut = True Then
            'Paper cut
            pos.PrintNormal(PTR_S_RECEIPT, szCommandEsc + "|fP")
        Else
            'No paper cut : Must feed line for not printing next page
            pos.PrintNormal(PTR_S_RECEIPT, vbCrLf + vbCrLf + vbCrLf + vbCrLf + vbCrLf)
        End If

        pos.TransactionPrint(PTR_S_RECEIPT, PTR_TP_NORMAL)     'PTR_S_RECEIPT : Control code 
        If pos.ResultCode <> 0 Then
            MsgBox("POS Printer can't use.")
            pos.ClearOutput()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim szCommandEsc As String = Chr(27)
        Dim pos As AxOposPOSPrinter_CCO.AxOPOSPOSPrinter = AxOPOSPOSPrinter1

        pos.TransactionPrint(PTR_S_RECEIPT, PTR_TP_TRANSACTION)     'PTR_S_RECEIPT : Control code 
        If pos.RecLineChars = 42 Then

            pos.PrintNormal(PTR_S_RECEIPT, "QRCODE Cell Width=3" + vbCrLf)
            ' Symbology 204 is QR Code; the fifth argument is the cell width named in the caption.
            pos.PrintBarCode(PTR_S_RECEIPT, "QRCode Test Left Alignment", 204, 0, 3, -1, -11)

            pos.PrintNormal(PTR_S_RECEIPT, "QRCODE Cell Width=4" + vbCrLf)
            pos.PrintBarCode(PTR_S_RECEIPT, "QRCode Test Center Alignment", 204, 0, 4, -2, -11)

            pos.PrintNormal(PTR_S_RECEIPT, "QRCODE Cell Width=5" + vbCrLf)
            pos.PrintBarCode(PTR_S_RECEIPT, "QRCode Test Right Alignment", 204, 0, 5, -3, -11)

        End If

        If pos.CapRecPapercut = True Then
            'Paper cut
            pos.PrintNormal(PTR_S_RECEIPT, szCommandEsc + "|fP")
        Else
            'No paper cut : Must feed line for not printing next page
            pos.PrintNormal(PTR_S_RECEIPT, vbCrLf + vbCrLf + vbCrLf + vbCrLf + vbCrLf)
        End If

        pos.TransactionPrint(PTR_S_RECEIPT, PTR_TP_NORMAL)     'PTR_S_RECEIPT : Control code 
        If pos.ResultCode <> 0 Then
            MsgBox("POS Printer can't use.")
            pos.ClearOutput()
        End If
    End Sub

    '***************************************************************
    ' Start OPOS Control device
    '***************************************************************
    Private Sub Print2DBarCodeDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If (AxOPOSPOSPrinter1.Open(MainDlg.strLDN) <> 0) Then
                Button1.Enabled = False
                Button2.Enabled = False
                MessageBox.Show("This device(" + MainDlg.strLDN + ") has not been registered, or cannot use.")
                Return
            End If
            ' Waits up to 1000 ms for exclusive access; if that fails, the device is closed again.
            If (AxOPOSPOSPrinter1.ClaimDevice(1000) <> 0) Then
                AxOPOSPOSPrinter1.Close()
                Button1.Enabled = False
                Button2.Enabled = False
                MessageBox.Show("ClaimDevice failed", "START", MessageBoxButtons.OK)
                Return
            End If

            AxOPOSPOSPrinter1.DeviceEnabled = True
            AxOPOSPOSPrinter1.RecLetterQuality = True
            ' Stores Logo.bmp, found relative to the working directory, as receipt bitmap 1,
            ' printed at its own size and centered.
            AxOPOSPOSPrinter1.SetBitmap(1, PTR_S_RECEIPT, ".\\Logo.bmp", PTR_BM_ASIS, PTR_BM_CENTER)
        Catch ex As Exception
            Button1.Enabled = False
            Button2.Enabled = False
            MessageBox.Show("Start OPOS ERROR : " + ex.ToString(), "START", MessageBoxButtons.OK)
        End Try
    End Sub

    '***************************************************************
    ' Call When Press X mark on the Window
    ' or Dispose 
    ' Close OPOS Control Device
    '***************************************************************
    Private Sub Print2DBarCodeDlg_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        AxOPOSPOSPrinter1.DeviceEnabled = False
        AxOPOSPOSPrinter1.ReleaseDevice()
        AxOPOSPOSPrinter1.Close()
    End Sub
End Class
