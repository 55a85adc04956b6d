' Stand-in for what the OPOS printer and cash drawer controls share: the devices registered in
' OPOS_DEVICES, open, claim, enable, release and close, and the OPOS_OUTPUT file a device writes to.
Namespace OposStandIn

    Public MustInherit Class OposDevice
        Inherits Control
        Implements ISupportInitialize

        ' The claims held in this process: device class and name to the control that holds it.
        Private Shared ReadOnly Claims As New Dictionary(Of String, OposDevice)

        Private deviceName As String
        Private isClaimed As Boolean
        Private isEnabled As Boolean
        Private outputFile As String
        Private lastResult As Integer

        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Shared Function Registered(name As String) As Boolean
            Return Setting("OPOS_DEVICES", "Unit1").Split(","c).Any(Function(n) n.Trim() = name)
        End Function

        ''' <summary>The result of the last call.</summary>
        Public ReadOnly Property ResultCode As Integer
            Get
                Return lastResult
            End Get
        End Property

        Protected Function Done(code As Integer) As Integer
            lastResult = code
            Return code
        End Function

        Public Function Open(name As String) As Integer
            If Not Registered(name) Then Return Done(109)
            deviceName = name
            outputFile = Setting("OPOS_OUTPUT", "receipt.txt")
            Opened()
            Return Done(0)
        End Function

        ''' <summary>Reads the device's own settings when it is opened.</summary>
        Protected Overridable Sub Opened()
        End Sub

        Private ReadOnly Property ClaimKey As String
            Get
                Return Me.GetType().Name & ":" & deviceName
            End Get
        End Property

        Public Function ClaimDevice(timeout As Integer) As Integer
            If deviceName Is Nothing Then Return Done(101)
            SyncLock Claims
                Dim holder As OposDevice = Nothing
                If Claims.TryGetValue(ClaimKey, holder) AndAlso holder IsNot Me Then Return Done(102)
                Claims(ClaimKey) = Me
            End SyncLock
            isClaimed = True
            Return Done(0)
        End Function

        Public Property DeviceEnabled As Boolean
            Get
                Return isEnabled
            End Get
            Set(value As Boolean)
                If Done(If(isClaimed, 0, 103)) = 0 Then isEnabled = value
            End Set
        End Property

        Public Function ReleaseDevice() As Integer
            If Not isClaimed Then Return Done(103)
            SyncLock Claims
                Claims.Remove(ClaimKey)
            End SyncLock
            isClaimed = False
            isEnabled = False
            Return Done(0)
        End Function

        Public Function Close() As Integer
            If deviceName Is Nothing Then Return Done(101)
            If isClaimed Then ReleaseDevice()
            deviceName = Nothing
            Return Done(0)
        End Function

        ''' <summary>0 when the device may take output, else the code that stops it; either is the result.</summary>
        Protected Function Ready() As Integer
            If deviceName Is Nothing Then Return Done(101)
            If Not isClaimed Then Return Done(103)
            If Not isEnabled Then Return Done(105)
            Return Done(0)
        End Function

        Protected Sub Write(text As String)
            File.AppendAllText(outputFile, text)
        End Sub
    End Class
End Namespace
