''' <summary>The screens from other versions that no place in the program opens, each on its stand-in.</summary>
Public Class OtherScreensTests

    ''' <summary>
    ''' With no settings, the dialog prints Logo.bmp at 96 x 48 and again at 252 x 126, the same 2:1
    ''' shape, then cuts.
    ''' </summary>
    <Fact>
    Public Sub PrintMemoryBitmapDlgPrintsTheLogoTwiceAt42Columns()
        Run(Sub()
                ' The dialog reads Logo.bmp beside the running program, which here is the test host.
                File.Copy(Path.GetFullPath("Logo.bmp"), Path.Combine(Application.StartupPath, "Logo.bmp"), True)
                Dim dlg As New VB.NET_Sample.PrintMemoryBitmapDlg
                dlg.Show()
                Click(dlg, "Button1")
                Assert.Equal("[bitmap 96 x 48]" & vbLf & "[bitmap 252 x 126]" & vbLf & "[paper cut]" & vbLf, Printed())
                Assert.Empty(Messages)
            End Sub)
    End Sub

    ''' <summary>
    ''' At 33 columns the 96 x 48 logo is followed by blank lines and the narrow receipt, which ends
    ''' in a cut.
    ''' </summary>
    <Fact>
    Public Sub PrintMemoryBitmapDlgPrintsTheNarrowReceiptAt33Columns()
        Run(Sub()
                File.Copy(Path.GetFullPath("Logo.bmp"), Path.Combine(Application.StartupPath, "Logo.bmp"), True)
                Dim dlg As New VB.NET_Sample.PrintMemoryBitmapDlg
                dlg.Show()
                Click(dlg, "Button1")
                Assert.StartsWith("[bitmap 96 x 48]" & vbLf & vbLf & vbLf & "               TEL (123)-456-7890" & vbLf, Printed())
                Assert.EndsWith("Change                     $42.50" & vbLf & vbLf & "[paper cut]" & vbLf, Printed())
            End Sub, "OPOS_REC_LINE_CHARS=33")
    End Sub

    ''' <summary>
    ''' cboNum index 4 prints as logo 5, and cboQuality index 1 as mode 1. The receipt is followed
    ''' by a Code 39 symbol and its text, then the cut.
    ''' </summary>
    <Fact>
    Public Sub PrintNVLogoPrintsTheChosenLogoTheReceiptAndTheBarCode()
        Run(Sub()
                Dim dlg As New VB.NET_Sample.PrintNVLogo
                dlg.Show()
                CType(Find(dlg, "cboNum"), ComboBox).SelectedIndex = 4
                CType(Find(dlg, "cboQuality"), ComboBox).SelectedIndex = 1
                Click(dlg, "Button1")
                Assert.StartsWith("[NV logo 5, mode 1]" & vbLf & "                        TEL (123)-456-7890" & vbLf, Printed())
                Assert.EndsWith("Change                              $42.50" & vbLf & vbLf &
                                "[Code 39 012345678901]" & vbLf & "012345678901" & vbLf & "[paper cut]" & vbLf, Printed())
                dlg.Close()
            End Sub)
    End Sub

    ''' <summary>
    ''' The failure text and the word PrintBarcode come joined in one message box, and nothing is
    ''' written.
    ''' </summary>
    <Fact>
    Public Sub PrintNVLogoReportsAFailedPrintAndPrintsNothing()
        Run(Sub()
                Dim dlg As New VB.NET_Sample.PrintNVLogo
                dlg.Show()
                Click(dlg, "Button1")
                Assert.Equal({"POS Printer can't usePrintBarcode"}, Messages)
                Assert.Equal("", Printed())
                dlg.Close()
            End Sub, "OPOS_PTR_STATUS=cover-open")
    End Sub

    ''' <summary>
    ''' Button1 opens the drawer. With OPOS_DRAWER_OPEN_MS at 100 from Run, the drawer closes by
    ''' itself, and both events are written.
    ''' </summary>
    <Fact>
    Public Sub CashDrawerDlgOpensTheDrawerAndWaitsForItToClose()
        Run(Sub()
                Dim dlg As New VB.NET_Sample.CashDrawerDlg
                dlg.Show()
                Click(dlg, "Button1")
                Assert.Equal("drawer opened" & vbLf & "drawer closed" & vbLf, Printed())
                dlg.Close()
            End Sub)
    End Sub

    ''' <summary>
    ''' This first run lists only Kitchen, so the dialog's drawer can't be opened. Button1 starts
    ''' disabled, and exactly one message box appears, with none more on closing.
    ''' </summary>
    <Fact>
    Public Sub CashDrawerDlgThatCannotOpenOrClaimTheDrawerSaysSoAndClosesCleanly()
        Run(Sub()
                Dim dlg As New VB.NET_Sample.CashDrawerDlg
                dlg.Show()
                Assert.False(Find(dlg, "Button1").Enabled)
                dlg.Close()
                Assert.Single(Messages)
            End Sub, "OPOS_DEVICES=Kitchen")
        ' Here an OpenCashDrawerDlg, made after MainDlg is shown, holds the drawer, so the new
        ' dialog starts disabled. Once the holder closes, a fresh dialog opens the drawer. There
        ' is one message box in all.
        Run(Sub()
                MainDlg()
                Dim holder As New VB.NET_Sample.OpenCashDrawerDlg
                holder.Show()
                Dim dlg As New VB.NET_Sample.CashDrawerDlg
                dlg.Show()
                Assert.False(Find(dlg, "Button1").Enabled)
                dlg.Close()
                holder.Close()
                dlg = New VB.NET_Sample.CashDrawerDlg
                dlg.Show()
                Click(dlg, "Button1")
                Assert.Equal("drawer opened" & vbLf & "drawer closed" & vbLf, Printed())
                Assert.Single(Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub CashDrawerDlgReportsADrawerThatFailsToOpenAndCanTryAgain()
        Run(Sub()
                Dim dlg As New VB.NET_Sample.CashDrawerDlg
                dlg.Show()
                ' The drawer stops taking commands, as one gone offline does.
                Dim drawer As Object = dlg.GetType().GetField("cashdrawer", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg)
                drawer.DeviceEnabled = False
                Click(dlg, "Button1")
                Assert.Single(Messages)
                ' The failed open gives one message box and leaves Button1 enabled, so a second
                ' click, made after the device is re-enabled, opens and closes the drawer.
                Assert.True(Find(dlg, "Button1").Enabled)
                drawer.DeviceEnabled = True
                Click(dlg, "Button1")
                Assert.Equal("drawer opened" & vbLf & "drawer closed" & vbLf, Printed())
                dlg.Close()
            End Sub)
    End Sub

    ''' <summary>The authentication form, user ID and PIN typed, one click made.</summary>
    Private Shared Function SignIn(userID As String, pin As String) As Form
        ' The form's debug log goes to test_auth.txt, which the tests read for the sent passcode.
        ' Deleting the file first leaves only this sign-in's lines.
        File.Delete("test_auth.txt")
        Dim form As New VB.NET_Sample.Form1
        form.Show()
        Find(form, "TextBoxUserID").Text = userID
        Find(form, "TextBoxPasscode").Text = pin
        Click(form, "Button1")
        Return form
    End Function

    ''' <summary>
    ''' The PIN click returns a session and turns the form to its passcode step: the label reads
    ''' Passcode, the box is cleared and the user ID is hidden.
    ''' </summary>
    <Fact>
    Public Sub SignInTakesThePasscodeSentAfterThePin()
        Run(Sub()
                Dim form As Form = SignIn("alice", "1234")
                Assert.StartsWith("OK,SESSION,", Find(form, "TextBoxReturn").Text)
                Assert.Equal("Passcode", Find(form, "Label2").Text)
                Assert.Equal("", Find(form, "TextBoxPasscode").Text)
                Assert.False(Find(form, "TextBoxUserID").Visible)
                Dim sent As String = File.ReadAllLines("test_auth.txt").Last(Function(l) l.StartsWith("SMS to alice"))
                ' The passcode is the last six characters of the SMS line, where it is written
                ' zero-padded to six digits. Sent for this session, it gets OK,AUTHOK.
                Find(form, "TextBoxPasscode").Text = sent.Substring(sent.Length - 6)
                Click(form, "Button1")
                Assert.Equal("OK,AUTHOK", Find(form, "TextBoxReturn").Text)
            End Sub)
    End Sub

    ''' <summary>
    ''' A wrong passcode is denied, and the next click starts a new two-step sign-in that gets a
    ''' fresh session.
    ''' </summary>
    <Fact>
    Public Sub SignInWithAWrongPasscodeIsDeniedAndStartsAgain()
        Run(Sub()
                Dim form As Form = SignIn("alice", "1234")
                Find(form, "TextBoxPasscode").Text = "wrong"
                Click(form, "Button1")
                Assert.Equal("OK,DENIED", Find(form, "TextBoxReturn").Text)
                Click(form, "Button1")
                Assert.StartsWith("OK,SESSION,", Find(form, "TextBoxReturn").Text)
            End Sub)
    End Sub

    ''' <summary>
    ''' An empty user ID is refused with an ERR reply before any session starts, and the user ID box
    ''' stays visible.
    ''' </summary>
    <Fact>
    Public Sub SignInWithoutAUserIDIsAnError()
        Run(Sub()
                Dim form As Form = SignIn("", "1234")
                Assert.StartsWith("ERR,", Find(form, "TextBoxReturn").Text)
                Assert.True(Find(form, "TextBoxUserID").Visible)
            End Sub)
    End Sub
End Class
