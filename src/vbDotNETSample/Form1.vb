' Drives a network camera through the ActiveX control Cam from a Windows Forms window. Connection
' fields come from text boxes, and buttons start or stop video, audio, recording, snapshots,
' pan/tilt moves and device-level commands. The private flag m_bGo is set when Button1 starts
' video and cleared when Button2 stops it; the audio checkboxes and the record button act only
' while it is set. Results of connecting, snapshots, recording and motion detection arrive later
' through OnCameraEvent, which only prints them to the debug output, and a device search started
' by btnSearchDevice reports its findings in OnSearchDevice.
Namespace Global.vbDotNETSample
Public Class Form1

    ''' <summary>
    ''' Set True only after StartReceiveVideo in Button1 and cleared by Button2; it does not reflect
    ''' whether the connection succeeded, which is reported separately through OnCameraEvent.
    ''' </summary>
    Private m_bGo As Boolean

    Public Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByRef Destination As Object, ByRef Source As Integer, ByVal Length As Integer)

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_bGo = False
        ' Sets CopyNewFrame before any connection exists; the new-frame handler sets it again on
        ' every frame event.
        Cam.CopyNewFrame = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        'Setup connection
        Cam.StopReceiveVideo()

        ' Video has just been stopped so the settings below apply to a fresh stream. Val yields 0
        ' for text without a leading number, so "80x" gives port 80 and "abc" gives 0.
        Cam.RemoteHost = Trim(txtIPAddress.Text)
        Cam.RemotePort = Val(txtPort.Text)
        Cam.UserName = Trim(txtUserName.Text)
        Cam.Password = Trim(txtPassword.Text)
        Cam.ScaleWidth = 640
        Cam.ScaleHeight = 480
        ' The MJPEG radio button selects connection type 0; any other choice selects 1.
        If rdoMJPEG.Checked = True Then
            Cam.VideoConnectionType = 0
        Else
            Cam.VideoConnectionType = 1
        End If
        Cam.NewVideoFrameEventType = 1

        Cam.StartReceiveVideo()
        ' The flag is set as soon as the start call returns, before any connect result has
        ' arrived.
        m_bGo = True

        ' Audio state is applied here from the checkboxes because their CheckedChanged handlers
        ' ignore changes made while m_bGo is False.
        If chkListen.Checked = True Then
            Cam.StartReceiveAudio()
        Else
            Cam.StopReceiveAudio()
        End If

        If chkTalk.Checked = True Then
            Cam.StartTransmitAudio()
        Else
            Cam.StopTransmitAudio()
        End If
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Stops transmit audio, receive audio and video, then clears m_bGo so later checkbox
        ' changes and the record button do nothing until Button1 runs again.
        Cam.StopTransmitAudio()
        Cam.StopReceiveAudio()
        Cam.StopReceiveVideo()
        m_bGo = False
    End Sub

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Stops the same three streams as Button2 when the window closes.
        Cam.StopTransmitAudio()
        Cam.StopReceiveVideo()
        Cam.StopReceiveAudio()
    End Sub

    Private Sub chkListen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkListen.CheckedChanged
        ' Acts only while video is running; otherwise the checkbox value is picked up by Button1
        ' at the next start.
        If m_bGo = True Then
            If chkListen.Checked = True Then
                Cam.StartReceiveAudio()
            Else
                Cam.StopReceiveAudio()
            End If
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Cam.Snapshot("r:\4.jpg")
    End Sub

    Private Sub chkTalk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTalk.CheckedChanged
        ' Same gating as the listen checkbox: ignored until Button1 has set m_bGo, then read again
        ' at the next start.
        If m_bGo = True Then
            If chkTalk.Checked = True Then
                Cam.StartTransmitAudio()
            Else
                Cam.StopTransmitAudio()
            End If
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Recording starts only after Button1 has started video; its success or failure comes back
        ' through OnCameraEvent with param1 equal to 3.
        If m_bGo = True Then
            Cam.RecordFileName = "d:\rec\a.avi"
            Cam.RecordFileSize = 5
            Cam.StartRecord()
        End If
    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' StopRecord is called whether or not m_bGo is set.
        Cam.StopRecord()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Restart, FactoryDefault and GetConfig each reload host, port and credentials from the
        ' text boxes first, so they target whatever the fields hold now and depend neither on
        ' m_bGo nor on Button1 having run.
        Cam.RemoteHost = Trim(txtIPAddress.Text)
        Cam.RemotePort = Val(txtPort.Text)
        Cam.UserName = Trim(txtUserName.Text)
        Cam.Password = Trim(txtPassword.Text)
        Cam.Restart()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Cam.RemoteHost = Trim(txtIPAddress.Text)
        Cam.RemotePort = Val(txtPort.Text)
        Cam.UserName = Trim(txtUserName.Text)
        Cam.Password = Trim(txtPassword.Text)
        Cam.FactoryDefault()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim strSpec As String = ""
        Cam.RemoteHost = Trim(txtIPAddress.Text)
        Cam.RemotePort = Val(txtPort.Text)
        Cam.UserName = Trim(txtUserName.Text)
        Cam.Password = Trim(txtPassword.Text)

        ' The configuration text returned by GetConfig is shown unchanged in a message box.
        strSpec = Cam.GetConfig

        MsgBox(strSpec)
    End Sub

    Private Sub Cam_OnCameraEvent(ByVal sender As Object, ByVal e As AxCameraControlLib._ICamControlEvents_OnCameraEventEvent) Handles Cam.OnCameraEvent
        ' param1 picks the event group and param2 the outcome within it. The four groups are
        ' independent If blocks, and any value outside the listed cases is ignored without output.
        If e.param1 = 1 Then
            Select Case e.param2
                Case 0
                    Debug.Print("Connect succeed !")
                Case 1
                    Debug.Print("Connect failed !")
                Case 2
                    Debug.Print("Unauthorized !")
                Case 3
                    Debug.Print("Re-connect")
                Case 4
                    Debug.Print("Disconnect")
            End Select
        End If

        If e.param1 = 2 Then
            Select Case e.param2
                Case 0
                    Debug.Print("Snapshot succeed !")
                Case 1
                    Debug.Print("SnapShot failed !")
            End Select
        End If

        If e.param1 = 3 Then
            Select Case e.param2
                Case 0
                    Debug.Print("Record initialed Failed !")
                Case 1
                    Debug.Print("Record initialed succeed !")
                Case 2
                    Debug.Print("Not enough HDD space for recording.")
                Case 3
                    Debug.Print("The image format be changed,record is stop.")
                Case 4
                    Debug.Print("User broken,record is stop.")
                Case 5
                    Debug.Print("Record completed.")
            End Select
        End If

        If e.param1 = 4 Then
            Select Case e.param2
                Case 1
                    Debug.Print("motion detect window 1 !")
                Case 2
                    Debug.Print("motion detect window 2 !")


            End Select

        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim strValue As String = ""
        ' Unlike the device commands above, the parameter get and set calls do not copy the text
        ' boxes into Cam, so they use whichever host and credentials were last assigned.
        strValue = Cam.GetCameraParameter("System.Info", "ServerName")
        MsgBox(strValue)
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Cam.SetCameraParameter("System.Info", "ServerName", "Taipei office")
    End Sub

    Private Sub Cam_OnLButtonDblClk(ByVal sender As Object, ByVal e As AxCameraControlLib._ICamControlEvents_OnLButtonDblClkEvent) Handles Cam.OnLButtonDblClk

    End Sub

    Private Sub Cam_OnLButtonDown(ByVal sender As Object, ByVal e As AxCameraControlLib._ICamControlEvents_OnLButtonDownEvent) Handles Cam.OnLButtonDown

    End Sub

    Private Sub Cam_OnLButtonUp(ByVal sender As Object, ByVal e As AxCameraControlLib._ICamControlEvents_OnLButtonUpEvent) Handles Cam.OnLButtonUp

    End Sub

    Private Sub Cam_OnNewVideoFrame(ByVal sender As Object, ByVal e As AxCameraControlLib._ICamControlEvents_OnNewVideoFrameEvent) Handles Cam.OnNewVideoFrame
        ' Sets CopyNewFrame again on every new-frame event, matching the value set at load.
        Cam.CopyNewFrame = True
    End Sub

    Private Sub Cam_OnRButtonDblClk(ByVal sender As Object, ByVal e As AxCameraControlLib._ICamControlEvents_OnRButtonDblClkEvent) Handles Cam.OnRButtonDblClk

    End Sub

    Private Sub Cam_OnRButtonDown(ByVal sender As Object, ByVal e As AxCameraControlLib._ICamControlEvents_OnRButtonDownEvent) Handles Cam.OnRButtonDown

    End Sub

    Private Sub Cam_OnRButtonUp(ByVal sender As Object, ByVal e As AxCameraControlLib._ICamControlEvents_OnRButtonUpEvent) Handles Cam.OnRButtonUp

    End Sub

    Private Sub btnSearchDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchDevice.Click

        ' The results of the search are read in Cam_OnSearchDevice, not returned by this call.
        Cam.SearchDevice()

    End Sub

    Private Sub Cam_OnSearchDevice(ByVal sender As Object, ByVal e As AxCameraControlLib._ICamControlEvents_OnSearchDeviceEvent) Handles Cam.OnSearchDevice

        Select Case e.eventType
            Case 0
                Dim outputmsg As String = ""
                outputmsg = "Search competely !"
                ' For eventType 0, e.param is the number of devices found. The loop runs i from 1
                ' to that count and passes i - 1 as a zero-based index, so a count of 2 queries
                ' indices 0 and 1, and a count of 0 shows only the heading. Each device adds a
                ' blank line, then its IP, upper-cased MAC, HTTP port, name and location.
                For i As Integer = 1 To e.param
                    outputmsg = outputmsg + vbCrLf + vbCrLf
                    outputmsg = outputmsg + "IP Address:" + Cam.GetDeviceInfo(i - 1, CameraControlLib.FoundDeviceInfo.ipAddress) + " "
                    outputmsg = outputmsg + "MAC Address:" + Cam.GetDeviceInfo(i - 1, CameraControlLib.FoundDeviceInfo.MacAddress).ToUpper() + " "
                    outputmsg = outputmsg + "Http Port:" + Cam.GetDeviceInfo(i - 1, CameraControlLib.FoundDeviceInfo.httpPort) + " "
                    outputmsg = outputmsg + "Camera Name:" + Cam.GetDeviceInfo(i - 1, CameraControlLib.FoundDeviceInfo.CamName) + " "
                    outputmsg = outputmsg + "Camera Location:" + Cam.GetDeviceInfo(i - 1, CameraControlLib.FoundDeviceInfo.CamLocation) + " "

                Next
                MsgBox(outputmsg)
            Case 1

        End Select
    End Sub

    Private Sub btnPT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPTL.Click
        ' Each pan/tilt button sends one PTCommand value: left here, then home, right, up, down,
        ' patrol and stop in Button11 through Button16.
        Cam.PTCommand(CameraControlLib.PTCommand.ptr_left)

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Cam.PTCommand(CameraControlLib.PTCommand.ptr_home)
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Cam.PTCommand(CameraControlLib.PTCommand.ptr_right)
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Cam.PTCommand(CameraControlLib.PTCommand.ptr_up)
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Cam.PTCommand(CameraControlLib.PTCommand.ptr_down)
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Cam.PTCommand(CameraControlLib.PTCommand.ptr_patrol)
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Cam.PTCommand(CameraControlLib.PTCommand.ptr_stop)
    End Sub
End Class
End Namespace
