''' <summary>The jobs MainDlg offers, through its default instance and the dialogs it opens.</summary>
Public Class MainDlgTests

    ''' <summary>
    ''' This is what the printer output holds for each paper cut, so every receipt that ends in a
    ''' cut ends with this line.
    ''' </summary>
    Private Const Cut As String = "[paper cut]" & vbLf

    ''' <summary>Opens a dialog from MainDlg, clicks its buttons in turn and closes it, as a user does.</summary>
    Private Shared Sub Use(mainButton As String, title As String, ParamArray buttons As String())
        ' Expect is set before the click because the dialog opens modally. The click returns only
        ' after this handler has clicked each button in order and closed the dialog.
        Expect(title, Sub(dlg)
                          For Each button As String In buttons
                              Click(dlg, button)
                          Next
                          dlg.Close()
                      End Sub)
        ' MainDlg is shown with Unit1 typed, the name the dialogs then open.
        Click(MainDlg(), mainButton)
    End Sub

    ''' <summary>
    ''' Unit9 can't be opened, so the dialog reports it and disables printing. printEnabled starts
    ''' True, so the check fails if the handler never ran.
    ''' </summary>
    <Fact>
    Public Sub TheNameTypedInMainDlgIsTheDeviceADialogOpens()
        Run(Sub()
                Dim printEnabled As Boolean = True
                Expect("PrintBarCodeDlg", Sub(dlg)
                                              printEnabled = Find(dlg, "Button1").Enabled
                                              dlg.Close()
                                          End Sub)
                Click(MainDlg("Unit9"), "Button2")
                Assert.False(printEnabled)
                Assert.Equal({"This device(Unit9) has not been registered, or cannot use."}, Messages)
            End Sub)
    End Sub

    ''' <summary>
    ''' The receipt starts with the shop lines. The 33-character thank-you line is centred in 42
    ''' columns with 4 leading spaces: (42 - 33) / 2, rounded down.
    ''' </summary>
    <Fact>
    Public Sub TransactionPrintPrintsTheReceiptAsOneTransaction()
        Run(Sub()
                Use("Button1", "TransactionPrintDlg", "Button1")
                Dim receipt As String = Printed()
                Assert.StartsWith("                        TEL (123)-456-7890" & vbLf & vbLf & vbLf & "    Thank you for coming to our shop!" & vbLf, receipt)
                Assert.Contains(vbLf & "Chicken                             $10.00" & vbLf, receipt)
                Assert.EndsWith("Change                              $42.50" & vbLf & vbLf & Cut, receipt)
                ' No message box means no error was reported.
                Assert.Empty(Messages)
            End Sub)
    End Sub

    ''' <summary>
    ''' Each bar code comes out as its name, then the symbol in brackets with its data, then the
    ''' data as text. The Code 128 data keeps its {C start as given.
    ''' </summary>
    <Fact>
    Public Sub PrintBarCodePrintsEachSymbologyWithItsText()
        Run(Sub()
                Use("Button2", "PrintBarCodeDlg", "Button1")
                Dim receipt As String = Printed()
                Assert.StartsWith("Code 39" & vbLf & "[Code 39 012378901]" & vbLf & "012378901" & vbLf & "Code93" & vbLf & "[Code 93 0123765]", receipt)
                Assert.Contains("[ITF 098721]" & vbLf, receipt)
                Assert.Contains("[Code 128 {C123456]" & vbLf, receipt)
                Assert.EndsWith("[Codabar A102456A]" & vbLf & "A102456A" & vbLf & Cut, receipt)
            End Sub)
    End Sub

    ''' <summary>
    ''' Each of the three buttons opens a modal file dialog, and Expect's timer fires only once, so
    ''' a PickFile is set up before every click. All three methods print the same 96 x 48 bitmap and
    ''' differ only in the blank lines around it.
    ''' </summary>
    <Fact>
    Public Sub PrintBitmapPrintsThePickedFileEachWay()
        Run(Sub()
                Dim logo As String = Path.GetFullPath("Logo.bmp")
                Expect("PrintBitmapDlg", Sub(dlg)
                                             For Each button As String In {"Button1", "Button2", "Button3"}
                                                 PickFile("Select Image file to print", logo)
                                                 Click(dlg, button)
                                             Next
                                             dlg.Close()
                                         End Sub)
                Click(MainDlg(), "Button3")
                Assert.Equal("SetBitmap Method" & vbLf & "[bitmap 96 x 48]" & vbLf & vbLf & Cut &
                             "PrintBitmap Method" & vbLf & "[bitmap 96 x 48]" & vbLf & Cut &
                             "PrintMemoryBitmap Method" & vbLf & vbLf & "[bitmap 96 x 48]" & vbLf & Cut, Printed())
                Assert.Empty(Messages)
            End Sub)
    End Sub

    ''' <summary>
    ''' OPOS_DEVICES=Kitchen, with Kitchen typed in MainDlg, picks the printer. Output is still
    ''' empty when the click returns. The job is written later and reported by a message box, which
    ''' the loop is pumped for before the dialog closes.
    ''' </summary>
    <Fact>
    Public Sub AsynchronousPrintPrintsLaterAndReportsCompletion()
        Run(Sub()
                Expect("AsynchronousPrintDlg", Sub(dlg)
                                                   Click(dlg, "Button1")
                                                   Assert.Equal("", Printed())
                                                   Pump(Function() Messages.Count > 0)
                                                   dlg.Close()
                                               End Sub)
                Click(MainDlg("Kitchen"), "Button4")
                Assert.Equal({"Complete printing 1"}, Messages)
                Assert.StartsWith("[bitmap 96 x 48]" & vbLf & vbLf, Printed())
                Assert.EndsWith("[Code 39 012345678901]" & vbLf & "012345678901" & vbLf & Cut, Printed())
            End Sub, "OPOS_DEVICES=Kitchen")
    End Sub

    ''' <summary>
    ''' With the paper-empty status the job fails. The message box shows both result codes on lines
    ''' of their own, Button1 is disabled and nothing is written.
    ''' </summary>
    <Fact>
    Public Sub AsynchronousPrintOnAnEmptyReceiptShowsTheErrorAndDisablesPrinting()
        Run(Sub()
                Dim printEnabled As Boolean = True
                Expect("AsynchronousPrintDlg", Sub(dlg)
                                                   Click(dlg, "Button1")
                                                   Pump(Function() Messages.Count > 0)
                                                   printEnabled = Find(dlg, "Button1").Enabled
                                                   dlg.Close()
                                               End Sub)
                Click(MainDlg(), "Button4")
                Assert.Equal({"Printer Error." & vbCrLf & vbCrLf & "ResultCode = 114" & vbCrLf & "ResultCodeExtended = 203"}, Messages)
                Assert.False(printEnabled)
                Assert.Equal("", Printed())
            End Sub, "OPOS_PTR_STATUS=paper-empty")
    End Sub

    ''' <summary>
    ''' One dialog session clicks Button1 and then Button2: four PDF417 symbols and a cut, then
    ''' three QR codes and a cut. The labels differ in their spacing around = and are matched
    ''' exactly as written.
    ''' </summary>
    <Fact>
    Public Sub Print2DBarCodePrintsPDF417AndQRCodeAt42Columns()
        Run(Sub()
                Use("Button6", "Print 2D BarCode", "Button1", "Button2")
                Assert.Equal("PDF417 Column=8, Cell Width=2" & vbLf & "[PDF417 0123456789]" & vbLf &
                             "PDF417 Column=8, Cell Width = 3" & vbLf & "[PDF417 0123456789]" & vbLf &
                             "PDF417 Column=4, Cell Width = 2" & vbLf & "[PDF417 0123456789]" & vbLf &
                             "PDF417 Column=4, Cell Width = 3" & vbLf & "[PDF417 0123456789]" & vbLf & Cut &
                             "QRCODE Cell Width=3" & vbLf & "[QR Code QRCode Test Left Alignment]" & vbLf &
                             "QRCODE Cell Width=4" & vbLf & "[QR Code QRCode Test Center Alignment]" & vbLf &
                             "QRCODE Cell Width=5" & vbLf & "[QR Code QRCode Test Right Alignment]" & vbLf & Cut, Printed())
            End Sub)
    End Sub

    ''' <summary>
    ''' At 33 columns neither button prints a symbol or a label, yet each still cuts.
    ''' </summary>
    <Fact>
    Public Sub Print2DBarCodeOnlyCutsAt33Columns()
        Run(Sub()
                Use("Button6", "Print 2D BarCode", "Button1", "Button2")
                Assert.Equal(Cut & Cut, Printed())
            End Sub, "OPOS_REC_LINE_CHARS=33")
    End Sub

    ''' <summary>
    ''' The two list picks show up in the first line as logo 3 and mode 3, before the 42-column
    ''' receipt.
    ''' </summary>
    <Fact>
    Public Sub PrintNVLogoSendsTheChosenLogoAt42Columns()
        Run(Sub()
                Expect("Print NV Logo", Sub(dlg)
                                            CType(Find(dlg, "ComboBox1"), ComboBox).SelectedIndex = 2
                                            CType(Find(dlg, "ComboBox2"), ComboBox).SelectedIndex = 3
                                            Click(dlg, "Button1")
                                            dlg.Close()
                                        End Sub)
                Click(MainDlg(), "Button7")
                Assert.StartsWith("[NV logo 3, mode 3]" & vbLf & "                        TEL (123)-456-7890" & vbLf, Printed())
                Assert.EndsWith("Change                              $42.50" & vbLf & vbLf & Cut, Printed())
            End Sub)
    End Sub

    ''' <summary>
    ''' With no cutter, the Change line is followed by seven line feeds, where the cutting receipt
    ''' has two and a cut. At 33 columns no logo line comes first, and the 33-character thank-you
    ''' line has no leading spaces.
    ''' </summary>
    <Fact>
    Public Sub PrintNVLogoAt33ColumnsWithoutACutterPrintsTheNarrowReceiptAndFeeds()
        Run(Sub()
                Use("Button7", "Print NV Logo", "Button1")
                Assert.StartsWith("               TEL (123)-456-7890" & vbLf & vbLf & vbLf & "Thank you for coming to our shop!" & vbLf, Printed())
                Assert.Contains(vbLf & "        Total    $157.50" & vbLf, Printed())
                Assert.EndsWith("Change                     $42.50" & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf, Printed())
            End Sub, "OPOS_REC_LINE_CHARS=33", "OPOS_REC_PAPERCUT=0")
    End Sub

    ''' <summary>
    ''' OPOS_DRAWER_OPEN_MS, set to 100 by Run, lets the drawer close by itself. Button1 is enabled
    ''' again right after its click, and the output shows the open and then the close.
    ''' </summary>
    <Fact>
    Public Sub OpenCashDrawerOpensTheDrawerAndWaitsForItToClose()
        Run(Sub()
                Dim enabledAfter As Boolean
                Expect("OpenCashDrawerDlg", Sub(dlg)
                                                Click(dlg, "Button1")
                                                enabledAfter = Find(dlg, "Button1").Enabled
                                                dlg.Close()
                                            End Sub)
                Click(MainDlg(), "Button5")
                Assert.Equal("drawer opened" & vbLf & "drawer closed" & vbLf, Printed())
                Assert.True(enabledAfter)
            End Sub)
    End Sub

    ''' <summary>
    ''' Closing a form shown modelessly disposes it, so IsDisposed shows that Button8 closed
    ''' MainDlg.
    ''' </summary>
    <Fact>
    Public Sub ExitClosesMainDlg()
        Run(Sub()
                Dim main As Form = MainDlg()
                Click(main, "Button8")
                Assert.True(main.IsDisposed)
            End Sub)
    End Sub

    ''' <summary>
    ''' A TransactionPrintDlg shown beside MainDlg keeps the printer claimed, so PrintBarCodeDlg
    ''' reports the failed claim and disables printing. Once the holder is closed, the same click
    ''' gets a usable dialog.
    ''' </summary>
    <Fact>
    Public Sub ADeviceClaimedByAnotherDialogCannotBeClaimedUntilItIsReleased()
        Run(Sub()
                Dim main As Form = MainDlg()
                Dim holder As New VB.NET_Sample.TransactionPrintDlg
                holder.Show()
                Dim printEnabled As Boolean = True
                Expect("PrintBarCodeDlg", Sub(dlg)
                                              printEnabled = Find(dlg, "Button1").Enabled
                                              dlg.Close()
                                          End Sub)
                Click(main, "Button2")
                Assert.False(printEnabled)
                Assert.Equal({"ClaimDevice failed"}, Messages)
                holder.Close()
                Expect("PrintBarCodeDlg", Sub(dlg)
                                              printEnabled = Find(dlg, "Button1").Enabled
                                              dlg.Close()
                                          End Sub)
                Click(main, "Button2")
                Assert.True(printEnabled)
            End Sub)
    End Sub

    ''' <summary>
    ''' A cover-open status makes the print fail with one message box and no output.
    ''' </summary>
    <Fact>
    Public Sub APrintThatFailsIsReportedAndNothingPrints()
        Run(Sub()
                Use("Button1", "TransactionPrintDlg", "Button1")
                Assert.Equal({"POS Printer can't use"}, Messages)
                Assert.Equal("", Printed())
            End Sub, "OPOS_PTR_STATUS=cover-open")
    End Sub
End Class
