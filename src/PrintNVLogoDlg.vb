''' <summary>
''' Prints a sample receipt on an OPOS POS printer and, in the 42-column layout, starts it with a
''' stored NV logo chosen from two combo boxes. The Load handler fills the logo number and print
''' mode lists, then opens, claims and enables the printer named by MainDlg.strLDN, disabling
''' Button1 if any step fails. Button1_Click queues all receipt lines inside a transaction so they
''' reach the printer together, picking a layout from the receipt line width. The Closed handler
''' undoes Load in reverse order: disable, release, close.
''' </summary>
Public Class PrintNVLogoDlg

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim CommandESC As String = Chr(27)
        Dim CommandFS As String
        Dim SubCommand As String
        Dim Num As String
        Dim Quality As String
        ' Now is turned into text once, in the current culture's format, so whichever layout runs
        ' prints the same timestamp.
        Dim date1 As String = System.DateTime.Now

        ' The logo command is built from raw control bytes rather than OPOS escape sequences: FS,
        ' then "p", then the logo number and mode built below.
        CommandFS = Chr(28) 'FS
        SubCommand = "p"

        'Call NV logo Print command 
        Num = Chr(ComboBox1.SelectedIndex + 1)
        ' ComboBox1 index 0–7 becomes byte 1–8 for the logo number, so item "3" at index 2 gives
        ' Chr(3). The mode index is an Integer converted to its digit character, so "Double High"
        ' at index 2 is sent as "2".
        Quality = ComboBox2.SelectedIndex

        ' Between the two TransactionPrint calls, PrintNormal output is held and printed as one
        ' batch when the transaction ends with PTR_TP_NORMAL.
        With AxOPOSPOSPrinter1

            ' In Transaction Print :Output rec data
            .TransactionPrint(OPOS_xPrinter_Const.PTR_S_RECEIPT, OPOS_xPrinter_Const.PTR_TP_TRANSACTION)
            ' The layout follows the receipt station's characters per line. 42 columns get the
            ' logo and wide padding, and 33 columns get the same text with narrower padding. Any
            ' other width prints neither, only the cut or feed.
            If .RecLineChars = 42 Then
                .PrintNormal(PTR_S_RECEIPT, CommandFS & SubCommand & Num & Quality & vbCrLf)

                ' ESC|rA right-aligns and ESC|cA centers a line; the three bare line feeds leave
                ' blank space under the telephone line.
                .PrintNormal(PTR_S_RECEIPT, CommandESC & "|rATEL (123)-456-7890" & vbLf & vbLf & vbLf)
                .PrintNormal(PTR_S_RECEIPT, CommandESC & "|cAThank you for coming to our shop!" & vbCrLf)
                .PrintNormal(PTR_S_RECEIPT, CommandESC & "|cA" & date1 & vbCrLf & vbCrLf)

                ' Prices are fixed text spaced for the line width, and the figures agree:
                ' 10+20+30+40+50 is 150.00, 5% tax is 7.50, the total is 157.50, and 200.00 paid
                ' leaves 42.50 change.
                .PrintNormal(PTR_S_RECEIPT, "Chicken                             $10.00" & vbCrLf)
                .PrintNormal(PTR_S_RECEIPT, "Hamburger                           $20.00" & vbCrLf)
                .PrintNormal(PTR_S_RECEIPT, "Pizza                               $30.00" & vbCrLf)
                .PrintNormal(PTR_S_RECEIPT, "Lemons                              $40.00" & vbCrLf)
                .PrintNormal(PTR_S_RECEIPT, "Drink                               $50.00" & vbCrLf & vbCrLf)

                .PrintNormal(PTR_S_RECEIPT, "Excluded tax                       $150.00" & vbCrLf)
                ' ESC|uC underlines the tax line, and ESC|bC with ESC|2C prints the total bold and
                ' double wide, which is why its label and amount sit closer together.
                .PrintNormal(PTR_S_RECEIPT, CommandESC & "|uCTax(5%)                              $7.50" & vbCrLf)
                .PrintNormal(PTR_S_RECEIPT, CommandESC & "|bC" & CommandESC & "|2CTotal         $157.50" & vbCrLf & vbCrLf)

                .PrintNormal(PTR_S_RECEIPT, "Payment                            $200.00" & vbCrLf)
                .PrintNormal(PTR_S_RECEIPT, "Change                              $42.50" & vbCrLf & vbCrLf)
            ElseIf .RecLineChars = 33 Then

                .PrintNormal(PTR_S_RECEIPT, CommandESC & "|rATEL (123)-456-7890" & vbLf & vbLf & vbLf)
                .PrintNormal(PTR_S_RECEIPT, CommandESC & "|cAThank you for coming to our shop!" & vbCrLf)
                .PrintNormal(PTR_S_RECEIPT, CommandESC & "|cA" & date1 & vbCrLf & vbCrLf)

                .PrintNormal(PTR_S_RECEIPT, "Chicken                    $10.00" & vbCrLf)
                .PrintNormal(PTR_S_RECEIPT, "Hamburger                  $20.00" & vbCrLf)
                .PrintNormal(PTR_S_RECEIPT, "Pizza                      $30.00" & vbCrLf)
                .PrintNormal(PTR_S_RECEIPT, "Lemons                     $40.00" & vbCrLf)
                .PrintNormal(PTR_S_RECEIPT, "Drink                      $50.00" & vbCrLf & vbCrLf)

                .PrintNormal(PTR_S_RECEIPT, "Excluded tax              $150.00" & vbCrLf)
                .PrintNormal(PTR_S_RECEIPT, CommandESC & "|uCTax(5%)                     $7.50" & vbCrLf)
                ' Here the total is also centered with ESC|cA, with a shorter gap to suit the
                ' 33-column width.
                .PrintNormal(PTR_S_RECEIPT, CommandESC & "|cA" & CommandESC & "|bC" & CommandESC & "|2CTotal    $157.50" & vbCrLf & vbCrLf)

                .PrintNormal(PTR_S_RECEIPT, "Payment                   $200.00" & vbCrLf)
                .PrintNormal(PTR_S_RECEIPT, "Change                     $42.50" & vbCrLf & vbCrLf)
            End If

            ' When the printer reports a cutter, ESC|fP cuts the paper; otherwise five blank lines
            ' feed the printed part out.
            If .CapRecPapercut = True Then
                .PrintNormal(PTR_S_RECEIPT, CommandESC & "|fP")
            Else
                .PrintNormal(PTR_S_RECEIPT, vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf)
            End If

            ' Ending the transaction sends the batch. A nonzero ResultCode means it failed, and
            ' ClearOutput drops output still queued so the next print starts clean.
            .TransactionPrint(PTR_S_RECEIPT, PTR_TP_NORMAL)
            If 0 <> .ResultCode Then
                MsgBox("POS Printer can't use.")
                .ClearOutput()
            End If
        End With
    End Sub

    Private Sub PrintNVLogoDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ComboBox1.Items.Add("1")
        Me.ComboBox1.Items.Add("2")
        Me.ComboBox1.Items.Add("3")
        Me.ComboBox1.Items.Add("4")
        Me.ComboBox1.Items.Add("5")
        Me.ComboBox1.Items.Add("6")
        Me.ComboBox1.Items.Add("7")
        Me.ComboBox1.Items.Add("8")
        ' Index 0 is preselected so Button1_Click always has a logo number, here 1.
        Me.ComboBox1.SelectedIndex = 0

        Me.ComboBox2.Items.Add("Single High and Wide")
        Me.ComboBox2.Items.Add("Double Wide")
        Me.ComboBox2.Items.Add("Double High")
        Me.ComboBox2.Items.Add("Double High and Wide")
        ' Indexes 0–3 here are the values sent as the mode digit in the logo command.
        Me.ComboBox2.SelectedIndex = 0

        ' Open, ClaimDevice and enabling must succeed in this order before printing. Each failure
        ' disables Button1 so no print is tried on an unusable device.
        Try
            ' Open device
            If 0 <> AxOPOSPOSPrinter1.Open(MainDlg.strLDN) Then
                Button1.Enabled = False
                MessageBox.Show("This device(" + MainDlg.strLDN + ") has not been registered, or cannot use.")
                Return
            End If

            ' Claim device
            If 0 <> AxOPOSPOSPrinter1.ClaimDevice(1000) Then
                ' The device is already open, so it is closed again before giving up; the 1000
                ' passed to ClaimDevice is a wait in milliseconds.
                AxOPOSPOSPrinter1.Close()
                Button1.Enabled = False
                MessageBox.Show("ClaimDevice failed", "START", MessageBoxButtons.OK)
                Return
            End If

            ' Enable device
            AxOPOSPOSPrinter1.DeviceEnabled = True
        Catch objException As System.Exception
            ' Exceptions from the control, such as when setting DeviceEnabled, end up here.
            Button1.Enabled = False
            MessageBox.Show("Start OPOS ERROR : " + objException.ToString(), "START", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Runs Load's steps in reverse, freeing the printer for the next dialog that opens it.
    ''' </summary>
    Private Sub PrintNVLogoDlg_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Disable device
        AxOPOSPOSPrinter1.DeviceEnabled = False

        ' Release device
        AxOPOSPOSPrinter1.ReleaseDevice()

        ' Close device
        AxOPOSPOSPrinter1.Close()
    End Sub
End Class
