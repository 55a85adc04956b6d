''' <summary>The IP camera form (vbDotNETSample.Form1) on its stand-in, and the field value dialog beside it.</summary>
Public Class CameraTests

    ''' <summary>The camera form, shown, with this machine's address, port 8080 and the account typed.</summary>
    Private Shared Function Camera() As Form
        ' Only the address and port are typed; the account fields keep the form's own values, and
        ' the first Play click in the Play test connects with them.
        Dim form As New vbDotNETSample.Form1
        form.Show()
        Find(form, "txtIPAddress").Text = "127.0.0.1"
        Find(form, "txtPort").Text = "8080"
        Return form
    End Function

    ''' <summary>
    ''' Setting Checked raises CheckedChanged as a click would, but only when the value actually
    ''' changes.
    ''' </summary>
    Private Shared Sub Check(form As Form, box As String, checked As Boolean)
        CType(Find(form, box), CheckBox).Checked = checked
    End Sub

    ''' <summary>What Get HW SPEC shows.</summary>
    Private Shared Function Config(form As Form) As String
        ' Button8's text appears in a message box, and the click returns once Run's timer has
        ' closed that box, so the text is already the last entry in Messages.
        Click(form, "Button8")
        Return Messages.Last()
    End Function

    ''' <summary>
    ''' Play while connected disconnects first, hence Disconnect before Unauthorized. The third
    ''' click logs no Disconnect because the previous attempt never connected, and the port abc then
    ''' fails.
    ''' </summary>
    <Fact>
    Public Sub PlayConnectsWithTheCamerasAccountOnly()
        Run(Sub()
                Dim form As Form = Camera()
                Click(form, "Button1")
                WaitFor("Connect succeed !")
                Find(form, "txtPassword").Text = "nimda"
                Click(form, "Button1")
                WaitFor("Unauthorized !")
                Find(form, "txtPassword").Text = "admin"
                Find(form, "txtPort").Text = "abc"
                Click(form, "Button1")
                WaitFor("Connect failed !")
                Assert.Equal({"Connect succeed !", "Disconnect", "Unauthorized !", "Connect failed !"}, Lines)
            End Sub)
    End Sub

    ''' <summary>
    ''' With Listen checked before Play, audio stays off. Once playing, audio in is on and Talk
    ''' turns audio out on. After Stop both read off, though Listen stays checked.
    ''' </summary>
    <Fact>
    Public Sub ListenAndTalkActOnlyBetweenPlayAndStop()
        Run(Sub()
                Dim form As Form = Camera()
                Check(form, "chkListen", True)
                Assert.Contains("Audio in: off, audio out: off", Config(form))
                Click(form, "Button1")
                WaitFor("Connect succeed !")
                Check(form, "chkTalk", True)
                Dim playing As String = Config(form)
                Assert.Contains("Host: 127.0.0.1:8080" & vbCrLf & "Video: MJPEG 640 x 480, receiving" & vbCrLf & "Audio in: on, audio out: on", playing)
                Click(form, "Button2")
                Check(form, "chkTalk", False)
                Assert.Contains("stopped" & vbCrLf & "Audio in: off, audio out: off", Config(form))
            End Sub)
    End Sub

    ''' <summary>
    ''' The snapshot is read from r:/4.jpg and the recording from d:/rec/a.avi. Both folders are
    ''' made first, and any old snapshot is deleted, so the byte check sees only a file this run
    ''' wrote.
    ''' </summary>
    <Fact>
    Public Sub SnapshotAndRecordWriteWhatTheCameraSends()
        Run(Sub()
                Directory.CreateDirectory("r:")
                Directory.CreateDirectory("d:/rec")
                File.Delete("r:/4.jpg")
                Dim form As Form = Camera()
                Click(form, "Button3")
                ' Before Play there is no picture to save.
                WaitFor("SnapShot failed !")
                Click(form, "Button1")
                WaitFor("Connect succeed !")
                ' Pumping for 300 ms lets frames arrive first.
                Wait(300)
                Click(form, "Button3")
                WaitFor("Snapshot succeed !")
                ' A JPEG file starts with the bytes FF D8.
                Assert.Equal({&HFF, &HD8}, File.ReadAllBytes("r:/4.jpg").Take(2).Select(Function(b) CInt(b)))
                Click(form, "Button4")
                WaitFor("Record initialed succeed !")
                Wait(300)
                Click(form, "Button5")
                WaitFor("User broken,record is stop.")
                Assert.True(New FileInfo("d:/rec/a.avi").Length > 0)
            End Sub)
    End Sub

    ''' <summary>
    ''' Button9's two message boxes are the only ones: Taipei office after Button10, still there
    ''' after the Button6 restart, then IP Camera after Button7.
    ''' </summary>
    <Fact>
    Public Sub ParametersAreKeptUntilFactoryDefaultAndRestartReconnects()
        Run(Sub()
                Dim form As Form = Camera()
                Click(form, "Button10")
                Click(form, "Button9")
                Click(form, "Button1")
                WaitFor("Connect succeed !")
                Click(form, "Button6")
                WaitFor("Re-connect")
                Click(form, "Button7")
                Click(form, "Button9")
                Assert.Equal({"Taipei office", "IP Camera"}, Messages)
                Assert.Equal({"Connect succeed !", "Disconnect", "Re-connect"}, Lines)
            End Sub)
    End Sub

    ''' <summary>
    ''' CAMERA_DEVICES separates cameras by semicolons and their fields by commas. The report
    ''' upper-cases each MAC and puts a blank line before each entry. The search answers later, so
    ''' the loop is pumped until its message box has closed.
    ''' </summary>
    <Fact>
    Public Sub SearchDeviceListsTheCamerasFound()
        Run(Sub()
                Click(Camera(), "btnSearchDevice")
                Pump(Function() Messages.Count > 0)
                Assert.Equal({"Search competely !" & vbCrLf & vbCrLf &
                              "IP Address:127.0.0.2 MAC Address:00:0F:7C:AA:01:02 Http Port:80 Camera Name:Door Camera Location:Lobby " & vbCrLf & vbCrLf &
                              "IP Address:127.0.0.3 MAC Address:00:0F:7C:AA:01:03 Http Port:8080 Camera Name:Yard Camera Location:Back gate "}, Messages)
            End Sub, "CAMERA_DEVICES=127.0.0.2,00:0f:7c:aa:01:02,80,Door,Lobby;127.0.0.3,00:0f:7c:aa:01:03,8080,Yard,Back gate")
    End Sub

    ''' <summary>
    ''' Four clicks leave pan -2, tilt 1 and patrolling. After Button11 and Button16 the line must
    ''' end right after 0, 0, so patrolling has stopped too.
    ''' </summary>
    <Fact>
    Public Sub PanTiltButtonsMoveTheCamera()
        Run(Sub()
                Dim form As Form = Camera()
                For Each button As String In {"btnPTL", "btnPTL", "Button13", "Button15"}
                    Click(form, button)
                Next
                Assert.Contains("Pan/tilt: -2, 1, patrolling" & vbCrLf, Config(form))
                Click(form, "Button11")
                Click(form, "Button16")
                Assert.Contains("Pan/tilt: 0, 0" & vbCrLf, Config(form))
            End Sub)
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the handler's click closes the dialog, so Expect must come first. A
    ''' closed modal dialog is hidden, not disposed, so the same instance can be shown again.
    ''' </summary>
    <Fact>
    Public Sub DlgFieldValueGivesTheEditedValueOnOKOnly()
        Run(Sub()
                Dim dlg As New vbDotNETSample.DlgFieldValue
                Find(dlg, "edtFieldName").Text = "ServerName"
                Find(dlg, "edtFieldValue").Text = "IP Camera"
                Expect("Change Field Value", Sub(d)
                                                 Find(d, "edtFieldValue").Text = "Taipei office"
                                                 Click(d, "OK_Button")
                                             End Sub)
                Assert.Equal(DialogResult.OK, dlg.ShowDialog())
                Assert.Equal("Taipei office", Find(dlg, "edtFieldValue").Text)
                Expect("Change Field Value", Sub(d) Click(d, "Cancel_Button"))
                Assert.Equal(DialogResult.Cancel, dlg.ShowDialog())
            End Sub)
    End Sub
End Class
