' Stand-in for the IP camera ActiveX control (AxCameraControlLib.AxCamControl) and the network camera
' behind it: it opens no connection, draws frames of its own, keeps the camera's state in memory, and
' raises its events on the form's message loop. CAMERA_ACCOUNT is the user:password it accepts and
' CAMERA_DEVICES the cameras a search finds.
Namespace CameraControlLib

    Public Enum FoundDeviceInfo
        ipAddress
        MacAddress
        httpPort
        CamName
        CamLocation
    End Enum

    Public Enum PTCommand
        ptr_left
        ptr_right
        ptr_up
        ptr_down
        ptr_home
        ptr_patrol
        ptr_stop
    End Enum
End Namespace

Namespace AxCameraControlLib

    Public Class _ICamControlEvents_OnCameraEventEvent
        Public ReadOnly param1 As Integer
        Public ReadOnly param2 As Integer

        Public Sub New(param1 As Integer, param2 As Integer)
            Me.param1 = param1
            Me.param2 = param2
        End Sub
    End Class

    Public Class _ICamControlEvents_OnSearchDeviceEvent
        Public ReadOnly eventType As Integer
        Public ReadOnly param As Integer

        Public Sub New(eventType As Integer, param As Integer)
            Me.eventType = eventType
            Me.param = param
        End Sub
    End Class

    Public Class _ICamControlEvents_OnNewVideoFrameEvent
    End Class

    Public Class _ICamControlEvents_OnLButtonDownEvent
    End Class

    Public Class _ICamControlEvents_OnLButtonUpEvent
    End Class

    Public Class _ICamControlEvents_OnLButtonDblClkEvent
    End Class

    Public Class _ICamControlEvents_OnRButtonDownEvent
    End Class

    Public Class _ICamControlEvents_OnRButtonUpEvent
    End Class

    Public Class _ICamControlEvents_OnRButtonDblClkEvent
    End Class

    ''' <summary>
    ''' Derives from Control rather than from AxHost as an ActiveX wrapper does, so OcxState is a
    ''' plain property restoring no saved state and BeginInit and EndInit below do nothing.
    ''' </summary>
    Public Class AxCamControl
        Inherits Control
        Implements ISupportInitialize

        Public Event OnCameraEvent(sender As Object, e As _ICamControlEvents_OnCameraEventEvent)
        Public Event OnNewVideoFrame(sender As Object, e As _ICamControlEvents_OnNewVideoFrameEvent)
        Public Event OnSearchDevice(sender As Object, e As _ICamControlEvents_OnSearchDeviceEvent)
        Public Event OnLButtonDown(sender As Object, e As _ICamControlEvents_OnLButtonDownEvent)
        Public Event OnLButtonUp(sender As Object, e As _ICamControlEvents_OnLButtonUpEvent)
        Public Event OnLButtonDblClk(sender As Object, e As _ICamControlEvents_OnLButtonDblClkEvent)
        Public Event OnRButtonDown(sender As Object, e As _ICamControlEvents_OnRButtonDownEvent)
        Public Event OnRButtonUp(sender As Object, e As _ICamControlEvents_OnRButtonUpEvent)
        Public Event OnRButtonDblClk(sender As Object, e As _ICamControlEvents_OnRButtonDblClkEvent)

        Public Property OcxState As AxHost.State
        Public Property CopyNewFrame As Boolean
        Public Property RemoteHost As String
        Public Property RemotePort As Integer
        Public Property UserName As String
        Public Property Password As String
        Public Property ScaleWidth As Integer = 640
        Public Property ScaleHeight As Integer = 480
        ' 0 MJPEG, 1 MPEG4
        Public Property VideoConnectionType As Integer
        Public Property NewVideoFrameEventType As Integer
        Public Property RecordFileName As String
        ' in MB
        Public Property RecordFileSize As Integer

        Private WithEvents frameTimer As New System.Windows.Forms.Timer With {.Interval = 100}
        Private frame As Bitmap
        Private frameCount As Integer
        Private record As FileStream
        Private listening As Boolean
        Private talking As Boolean
        Private lastTalkID As Integer
        Private pan As Integer
        Private tilt As Integer
        Private patrolling As Boolean
        ' group.name to value
        Private ReadOnly parameters As New Dictionary(Of String, String)
        ' the cameras the last search found: ip, mac, port, name, location
        Private devices As String()()

        Public Sub New()
            FactoryDefault()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private Sub Raise(param1 As Integer, param2 As Integer)
            BeginInvoke(New MethodInvoker(Sub() RaiseEvent OnCameraEvent(Me, New _ICamControlEvents_OnCameraEventEvent(param1, param2))))
        End Sub

        Public Sub StartReceiveVideo()
            If String.IsNullOrEmpty(RemoteHost) OrElse RemotePort < 1 OrElse RemotePort > 65535 Then
                Raise(1, 1)
            ElseIf UserName & ":" & Password <> Setting("CAMERA_ACCOUNT", "admin:admin") Then
                Raise(1, 2)
            Else
                frameTimer.Start()
                Raise(1, 0)
            End If
        End Sub

        Public Sub StopReceiveVideo()
            If Not frameTimer.Enabled Then Return
            frameTimer.Stop()
            Raise(1, 4)
        End Sub

        Public Sub StartReceiveAudio()
            listening = True
        End Sub

        Public Sub StopReceiveAudio()
            listening = False
        End Sub

        Public Function StartTransmitAudio() As Integer
            talking = True
            lastTalkID += 1
            Return lastTalkID
        End Function

        Public Sub StopTransmitAudio()
            talking = False
        End Sub

        Public Function GetConfig() As String
            Return "Host: " & RemoteHost & ":" & RemotePort & vbCrLf &
                "Video: " & If(VideoConnectionType = 0, "MJPEG ", "MPEG4 ") & ScaleWidth & " x " & ScaleHeight & If(frameTimer.Enabled, ", receiving", ", stopped") & vbCrLf &
                "Audio in: " & If(listening, "on", "off") & ", audio out: " & If(talking, "on", "off") & vbCrLf &
                "Pan/tilt: " & pan & ", " & tilt & If(patrolling, ", patrolling", "") & vbCrLf &
                "Recording: " & If(record Is Nothing, "off", RecordFileName)
        End Function

        Private Sub frameTimer_Tick(sender As Object, e As EventArgs) Handles frameTimer.Tick
            Dim last As Bitmap = frame
            frameCount += 1
            frame = New Bitmap(ScaleWidth, ScaleHeight)
            Using g As Graphics = Graphics.FromImage(frame)
                g.Clear(Color.DimGray)
                g.DrawString(RemoteHost & "  " & DateTime.Now & "  frame " & frameCount, Font, Brushes.White, 8, 8)
            End Using
            Invalidate()
            If last IsNot Nothing Then last.Dispose()
            If record IsNot Nothing Then
                frame.Save(record, ImageFormat.Jpeg)
                If record.Length >= RecordFileSize * 1048576L Then EndRecord(5)
            End If
            If CopyNewFrame Then
                CopyNewFrame = False
                RaiseEvent OnNewVideoFrame(Me, New _ICamControlEvents_OnNewVideoFrameEvent)
            End If
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If frame IsNot Nothing Then e.Graphics.DrawImage(frame, 0, 0)
        End Sub

        Public Sub Snapshot(path As String)
            If Not frameTimer.Enabled OrElse frame Is Nothing Then
                Raise(2, 1)
                Return
            End If
            Try
                Using stream As New FileStream(path, FileMode.Create)
                    frame.Save(stream, ImageFormat.Jpeg)
                End Using
                Raise(2, 0)
            Catch ex As Exception
                Raise(2, 1)
            End Try
        End Sub

        Public Sub StartRecord()
            If Not frameTimer.Enabled Then
                Raise(3, 0)
                Return
            End If
            Try
                record = New FileStream(RecordFileName, FileMode.Create)
                Raise(3, 1)
            Catch ex As Exception
                Raise(3, 0)
            End Try
        End Sub

        Public Sub StopRecord()
            If record IsNot Nothing Then EndRecord(4)
        End Sub

        Private Sub EndRecord(reason As Integer)
            record.Close()
            record = Nothing
            Raise(3, reason)
        End Sub

        Public Sub Restart()
            If Not frameTimer.Enabled Then Return
            Raise(1, 4)
            Raise(1, 3)
        End Sub

        Public Sub FactoryDefault()
            parameters.Clear()
            parameters("System.Info.ServerName") = "IP Camera"
            pan = 0
            tilt = 0
            patrolling = False
        End Sub

        Public Function GetCameraParameter(group As String, name As String) As String
            Dim value As String = ""
            parameters.TryGetValue(group & "." & name, value)
            Return value
        End Function

        Public Function SetCameraParameter(group As String, name As String, value As String) As Integer
            parameters(group & "." & name) = value
            Return 0
        End Function

        Public Sub SearchDevice()
            devices = Setting("CAMERA_DEVICES", "").Split({";"c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(d) d.Split(","c)).ToArray()
            BeginInvoke(New MethodInvoker(Sub() RaiseEvent OnSearchDevice(Me, New _ICamControlEvents_OnSearchDeviceEvent(0, devices.Length))))
        End Sub

        Public Function GetDeviceInfo(index As Integer, field As CameraControlLib.FoundDeviceInfo) As String
            Return devices(index)(field).Trim()
        End Function

        Public Sub PTCommand(command As CameraControlLib.PTCommand)
            Select Case command
                Case CameraControlLib.PTCommand.ptr_left
                    pan -= 1
                Case CameraControlLib.PTCommand.ptr_right
                    pan += 1
                Case CameraControlLib.PTCommand.ptr_up
                    tilt += 1
                Case CameraControlLib.PTCommand.ptr_down
                    tilt -= 1
                Case CameraControlLib.PTCommand.ptr_home
                    pan = 0
                    tilt = 0
                Case CameraControlLib.PTCommand.ptr_patrol
                    patrolling = True
                Case CameraControlLib.PTCommand.ptr_stop
                    patrolling = False
            End Select
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left Then RaiseEvent OnLButtonDown(Me, New _ICamControlEvents_OnLButtonDownEvent)
            If e.Button = MouseButtons.Right Then RaiseEvent OnRButtonDown(Me, New _ICamControlEvents_OnRButtonDownEvent)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button = MouseButtons.Left Then RaiseEvent OnLButtonUp(Me, New _ICamControlEvents_OnLButtonUpEvent)
            If e.Button = MouseButtons.Right Then RaiseEvent OnRButtonUp(Me, New _ICamControlEvents_OnRButtonUpEvent)
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            If e.Button = MouseButtons.Left Then RaiseEvent OnLButtonDblClk(Me, New _ICamControlEvents_OnLButtonDblClkEvent)
            If e.Button = MouseButtons.Right Then RaiseEvent OnRButtonDblClk(Me, New _ICamControlEvents_OnRButtonDblClkEvent)
        End Sub
    End Class
End Namespace
