''' <summary>
''' Demo form that prints an image three ways: as a stored bitmap printed by escape sequence,
''' straight from a file, or from the image bytes held in memory. Each print ends with a paper cut.
''' </summary>
Public Class PrintBitmapDlg

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' This is the same open, claim and enable sequence as the barcode dialog. Every failure
    ''' disables all three buttons, so no print handler runs without an enabled device.
    ''' </summary>
    Private Sub PrintBitmapDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            If (AxOPOSPOSPrinter1.Open(MainDlg.strLDN) <> 0) Then
                'If failed, the open method, return the value except for '0', is returned.
                Button1.Enabled = False
                Button2.Enabled = False
                Button3.Enabled = False
                MessageBox.Show("This device(" + MainDlg.strLDN + ") has not been registered, or cannot use.")
                Exit Sub
            Else
                'If successful, the open method, return the value '0', is returned.
            End If

            If (AxOPOSPOSPrinter1.ClaimDevice(1000) <> 0) Then
                'If failed, the ClaimDevice method, return the value except for '0', is returned.
                AxOPOSPOSPrinter1.Close()
                Button1.Enabled = False
                Button2.Enabled = False
                Button3.Enabled = False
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
            Button2.Enabled = False
            Button3.Enabled = False
            MessageBox.Show("Start OPOS ERROR : " & ex.ToString(), "START", MessageBoxButtons.OK)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the full path of the chosen file, or an empty string when the dialog is cancelled.
    ''' Callers print only when the result is not empty.
    ''' </summary>
    Private Function ShowFileOpenDialog() As String
        Dim fileName As String
        Dim fp As String

        Dim open_file_dialog As New OpenFileDialog
        With open_file_dialog
            .Title = "Select Image file to print"
            .FileName = "Logo"
            ' The last filter entry accepts any file, so the returned path is not always an image.
            .Filter = "Image files (*.jpg, *.png, *.gif, *.bmp, *.pcx, *.tiff, *.tif) | *.jpg; *.png; *.gif; *.bmp; *.pcx; *.tiff; *.tif; | all files (*.*) | *.*"
            .InitialDirectory = IO.Directory.GetCurrentDirectory()
            Dim dlgResult As DialogResult = open_file_dialog.ShowDialog()
            If dlgResult = DialogResult.OK Then
                fileName = open_file_dialog.SafeFileName
                fp = open_file_dialog.FileName
                fp.Replace(fileName, "")
                ShowFileOpenDialog = fp
            Else
                ShowFileOpenDialog = ""
            End If
        End With

    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fp As String = String.Empty
        Dim strKey As String = Chr(27)
        ' ESC "|1B" prints the bitmap stored under number 1, so the 1 must match the first
        ' argument of SetBitmap below. The two line feeds follow the image.
        Dim input_string As String = strKey & "|1B" + vbLf + vbLf

        fp = ShowFileOpenDialog()
        If fp.Length <> 0 Then
            Try
                AxOPOSPOSPrinter1.RecLetterQuality = True
                ' Stores the file as bitmap 1 for the receipt station before the transaction
                ' starts. Nothing is printed until input_string is sent.
                AxOPOSPOSPrinter1.SetBitmap(1, PTR_S_RECEIPT, fp, PTR_BM_ASIS, PTR_BM_CENTER)
                'If failed, the SetBitmap method returns the value except for '0'.
                'PTR_S_RECEIPT was set with value '2' , PTR_BM_ASIS was set with value '-11'
                'PTR_BM_CENTER was set with value '-2'

                AxOPOSPOSPrinter1.TransactionPrint(PTR_S_RECEIPT, PTR_TP_TRANSACTION)
                'PTR_S_RECEIPT was set with value '2' , PTR_TP_TRANSACTION was set with value '11'
                AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, "SetBitmap Method" & vbCrLf)
                'PTR_S_RECEIPT was set with value '2'
                AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, input_string)
                'PTR_S_RECEIPT was set with value '2'

                'rollpaper cut
                AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, strKey & "|fP")
                'PTR_S_RECEIPT was set with value '2'
                AxOPOSPOSPrinter1.TransactionPrint(PTR_S_RECEIPT, PTR_TP_NORMAL)
                'PTR_S_RECEIPT was set with value '2' , PTR_TP_NORMAL was set with value '12'
            Catch ex As Exception
                MessageBox.Show("POS Printer can't use", "SetBitmap Print", MessageBoxButtons.OK)
                ' ClearOutput discards whatever the transaction had queued before the failure.
                AxOPOSPOSPrinter1.ClearOutput()
            End Try
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim fp As String = String.Empty
        Dim strKey As String = Chr(27)

        fp = ShowFileOpenDialog()
        If fp.Length <> 0 Then
            Try
                AxOPOSPOSPrinter1.RecLetterQuality = True
                AxOPOSPOSPrinter1.TransactionPrint(PTR_S_RECEIPT, PTR_TP_TRANSACTION)
                'PTR_S_RECEIPT was set with value '2' , PTR_TP_TRANSACTION was set with value '11'
                AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, "PrintBitmap Method" & vbCrLf)
                'PTR_S_RECEIPT was set with value '2'
                AxOPOSPOSPrinter1.PrintBitmap(PTR_S_RECEIPT, fp, PTR_BM_ASIS, PTR_BM_CENTER)
                'If failed, the printbitmap method return the value except for '0'.
                'PTR_S_RECEIPT was set with value '2' , PTR_BM_ASIS was set with value '-11'
                'PTR_BM_CENTER was set with value '-2'

                'rollpaper cut
                AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, strKey & "|fP")
                'PTR_S_RECEIPT was set with value '2'
                AxOPOSPOSPrinter1.TransactionPrint(PTR_S_RECEIPT, PTR_TP_NORMAL)
                'PTR_S_RECEIPT was set with value '2' , PTR_TP_NORMAL was set with value '12'
            Catch ex As Exception
                MessageBox.Show("POS Printer can't use", "PrintBitmap Print", MessageBoxButtons.OK)
                AxOPOSPOSPrinter1.ClearOutput()
            End Try
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim fp As String = String.Empty
        Dim strKey As String = Chr(27)

        fp = ShowFileOpenDialog()
        If fp.Length <> 0 Then
            Try
                Dim ImgToBytes As New ImageConverter
                Dim i As Image = Image.FromFile(fp)

                Dim b As Byte() = CType(ImgToBytes.ConvertTo(i, GetType(Byte())), Byte())
                i.Dispose()

                Dim s As New System.Text.StringBuilder()

                ' Each byte becomes exactly three decimal digits, so data is three times the byte
                ' count. For example, bytes 7 and 200 give "007200". This is the layout that
                ' BinaryConversion 2 expects.
                For ix As Int32 = 0 To b.Length - 1
                    s.AppendFormat("{0:D3}", b(ix))
                Next
                Dim data As String = s.ToString()

                ' BinaryConversion is set to decimal only for the PrintMemoryBitmap call and is
                ' set back to 0 right after it, before the cut and the end of the transaction.
                AxOPOSPOSPrinter1.RecLetterQuality = True
                'Starting to print
                AxOPOSPOSPrinter1.TransactionPrint(PTR_S_RECEIPT, PTR_TP_TRANSACTION)
                'If failed, the TransactionPrint method, return the value except for '0', is returned.
                'PTR_S_RECEIPT was set with value '2' , PTR_TP_TRANSACTION was set with value '11'

                AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, "PrintMemoryBitmap Method" & vbLf + vbLf)
                'PTR_S_RECEIPT was set with value '2'
                AxOPOSPOSPrinter1.BinaryConversion = 2
                'OPOS_BC_DECIMAL was set with value '2'

                'If failed, the PrintMemoryBitmap method, return the value except for '0', is returned.
                If AxOPOSPOSPrinter1.PrintMemoryBitmap(PTR_S_RECEIPT, data, 1, PTR_BM_ASIS, PTR_BM_CENTER) <> 0 Then
                    ' A failure here is only reported. The cut and the closing TransactionPrint
                    ' still run.
                    MessageBox.Show("Failed to use PrintMemoryBitmap method", "ERROR", MessageBoxButtons.OK)
                End If
                'PTR_S_RECEIPT was set with value '2' , PTR_BMT_BMP was set with 'BMP'
                'PTR_BM_ASIS was set with value '-11' , PTR_BM_CENTER was set with 'Center'

                AxOPOSPOSPrinter1.BinaryConversion = 0
                'OPOS_BC_NONE was set with value '0'

                AxOPOSPOSPrinter1.PrintNormal(PTR_S_RECEIPT, strKey & "|fP")
                'PTR_S_RECEIPT was set with value '2'

                'finish to print
                AxOPOSPOSPrinter1.TransactionPrint(PTR_S_RECEIPT, PTR_TP_NORMAL)
                'PTR_S_RECEIPT was set with value '2' , PTR_TP_NORMAL was set with value '12'
            Catch ex As Exception
                MessageBox.Show("POS Printer can't use", "PrintMemoryBitmap Print", MessageBoxButtons.OK)
                AxOPOSPOSPrinter1.ClearOutput()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Undoes Load in reverse order: disable, release the claim, then close.
    ''' </summary>
    Private Sub PrintBitmapDlg_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed

        AxOPOSPOSPrinter1.DeviceEnabled = False
        AxOPOSPOSPrinter1.ReleaseDevice()
        AxOPOSPOSPrinter1.Close()

    End Sub

End Class
