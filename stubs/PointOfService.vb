' Stand-in for Microsoft.PointOfService (POS for .NET): the explorer finds the devices registered in
' OPOS_DEVICES, and PosPrinter and CashDrawer hand each call on to the OPOS printer and drawer
' stand-ins, throwing a PosControlException where the OPOS call does not return 0.
Namespace Microsoft.PointOfService

    ''' <summary>
    ''' Each of these enums holds only the members the dialogs use, with the UPOS values, while the
    ''' library's enums have many more.
    ''' </summary>
    Public Enum PrinterStation
        Receipt = 2
    End Enum

    Public Enum PrintRotation
        Normal = 1
    End Enum

    Public Enum PrinterTransactionControl
        Transaction = 11
        Normal = 12
    End Enum

    Public Enum BarCodeSymbology
        Code39 = 108
    End Enum

    Public Enum BarCodeTextPosition
        Below = -13
    End Enum

    ''' <summary>
    ''' ErrorCode is an Integer field here, while the library's exception exposes an ErrorCode enum
    ''' property and an extended error code.
    ''' </summary>
    Public Class PosControlException
        Inherits Exception

        ''' <summary>The OPOS result code of the call that failed.</summary>
        Public ReadOnly ErrorCode As Integer

        Public Sub New(errorCode As Integer)
            MyBase.New("The device answered with result code " & errorCode & ".")
            Me.ErrorCode = errorCode
        End Sub
    End Class

    Public Class DeviceInfo
        Friend ReadOnly DeviceType As String
        Friend ReadOnly LogicalName As String

        Friend Sub New(deviceType As String, logicalName As String)
            Me.DeviceType = deviceType
            Me.LogicalName = logicalName
        End Sub
    End Class

    Public Class PosExplorer
        Public Sub New(owner As Object)
        End Sub

        ''' <summary>
        ''' Finds only PosPrinter and CashDrawer devices and gives Nothing for any other type, while
        ''' the library's explorer finds every device type for which a service object is installed.
        ''' </summary>
        Public Function GetDevice(type As String, logicalName As String) As DeviceInfo
            If (type = "PosPrinter" OrElse type = "CashDrawer") AndAlso OposStandIn.OposDevice.Registered(logicalName) Then
                Return New DeviceInfo(type, logicalName)
            End If
            Return Nothing
        End Function

        Public Function CreateInstance(device As DeviceInfo) As PosDevice
            If device.DeviceType = "PosPrinter" Then Return New PosPrinter(device.LogicalName)
            Return New CashDrawer(device.LogicalName)
        End Function
    End Class

    Public MustInherit Class PosDevice
        Protected ReadOnly Device As OposStandIn.OposDevice
        Private ReadOnly logicalName As String

        Protected Sub New(device As OposStandIn.OposDevice, logicalName As String)
            Me.Device = device
            Me.logicalName = logicalName
        End Sub

        Protected Shared Sub Check(code As Integer)
            If code <> 0 Then Throw New PosControlException(code)
        End Sub

        Public Sub Open()
            Check(Device.Open(logicalName))
        End Sub

        Public Sub Claim(timeout As Integer)
            Check(Device.ClaimDevice(timeout))
        End Sub

        Public Property DeviceEnabled As Boolean
            Get
                Return Device.DeviceEnabled
            End Get
            Set(value As Boolean)
                Device.DeviceEnabled = value
                Check(Device.ResultCode)
            End Set
        End Property

        Public Sub Release()
            Check(Device.ReleaseDevice())
        End Sub

        Public Sub Close()
            Check(Device.Close())
        End Sub
    End Class

    Public Class PosPrinter
        Inherits PosDevice

        Friend Sub New(logicalName As String)
            MyBase.New(New AxOposPOSPrinter_CCO.AxOPOSPOSPrinter, logicalName)
        End Sub

        Private ReadOnly Property Printer As AxOposPOSPrinter_CCO.AxOPOSPOSPrinter
            Get
                Return DirectCast(Device, AxOposPOSPrinter_CCO.AxOPOSPOSPrinter)
            End Get
        End Property

        Public Sub TransactionPrint(station As PrinterStation, control As PrinterTransactionControl)
            Check(Printer.TransactionPrint(station, control))
        End Sub

        Public Sub PrintNormal(station As PrinterStation, data As String)
            Check(Printer.PrintNormal(station, data))
        End Sub

        Public Sub PrintBarCode(station As PrinterStation, data As String, symbology As BarCodeSymbology, height As Integer, width As Integer, alignment As Integer, textPosition As BarCodeTextPosition)
            Check(Printer.PrintBarCode(station, data, symbology, height, width, alignment, textPosition))
        End Sub

        Public Sub ClearOutput()
            Check(Printer.ClearOutput())
        End Sub
    End Class

    Public Class CashDrawer
        Inherits PosDevice

        Friend Sub New(logicalName As String)
            MyBase.New(New AxOposCashDrawer_CCO.AxOPOSCashDrawer, logicalName)
        End Sub

        Private ReadOnly Property Drawer As AxOposCashDrawer_CCO.AxOPOSCashDrawer
            Get
                Return DirectCast(Device, AxOposCashDrawer_CCO.AxOPOSCashDrawer)
            End Get
        End Property

        Public ReadOnly Property CapStatus As Boolean
            Get
                Return Drawer.CapStatus
            End Get
        End Property

        Public Sub OpenDrawer()
            Check(Drawer.OpenDrawer())
        End Sub

        Public Sub WaitForDrawerClose(beepTimeout As Integer, beepFrequency As Integer, beepDuration As Integer, beepDelay As Integer)
            Check(Drawer.WaitForDrawerClose(beepTimeout, beepFrequency, beepDuration, beepDelay))
        End Sub
    End Class
End Namespace
