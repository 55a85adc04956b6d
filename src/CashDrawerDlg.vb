Imports Microsoft.PointOfService

''' <summary>
''' CashDrawerDlg class of the project
''' </summary>
Partial Public Class CashDrawerDlg
    ' CashDrawer properties
    Dim CurrentStation As PrinterStation = PrinterStation.Receipt
    Dim currentRotation As PrintRotation = PrintRotation.Normal
    Private explorer As PosExplorer
    ''' <summary>
    ''' Nothing until Load runs, and again when Load fails: Load then disables Button1, and the
    ''' Closed handler has nothing to undo.
    ''' </summary>
    Private cashdrawer As CashDrawer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Disable the open button to prevent more than one open at a time.
        Button1.Enabled = False

        Try
            'Call the cashdrawer open drawer method.
            cashdrawer.OpenDrawer()

            'Once the drawer has been opened succesfully, we can see existence of the device.
            'The driver can tell us when the device has changed state using the status update event.
            'This happens when the drawer is closed by wating for the status event then 
            'returning Success to the application.
            If cashdrawer.CapStatus Then
                ' Blocks the UI thread until the drawer is shut. Per UnifiedPOS the arguments are
                ' beep timeout, frequency, duration and delay: if the drawer is still open after
                ' 5000 ms, it beeps at 1000 Hz for 100 ms, repeating every 1000 ms.
                cashdrawer.WaitForDrawerClose(5000, 1000, 100, 1000)
            End If
        Catch ex As PosControlException
            MsgBox("Cash Drawer can't use")
        End Try

        'Enable the open button so the drawer can be opened again.
        Button1.Enabled = True
    End Sub

    ''' <summary>
    ''' Open, Claim and enabling must run in this order. Claim waits up to 1000 ms for exclusive
    ''' access; if claiming or enabling fails, the device is closed again.
    ''' </summary>
    Private Sub CashDrawerDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Create a new explorer.
            explorer = New PosExplorer(Me)

            ' Get device information object.
            Dim DeviceInfo As DeviceInfo = explorer.GetDevice("CashDrawer", "Unit1")

            ' Create cashdrawer object using created device information.
            ' This object is now ready to be used.
            cashdrawer = DirectCast(explorer.CreateInstance(DeviceInfo), CashDrawer)

            ' First we need to open the device just like opening a file.
            ' All device communication is accomplished through the class that implements the 'PosCommon' interface.
            cashdrawer.Open()
        Catch ex As Exception
            cashdrawer = Nothing
            Button1.Enabled = False
            MessageBox.Show("This device(Unit1) has not been registered, or cannot use.")
            Return
        End Try

        Try
            ' Once the device is opened, a caller wishing to access it must claim the device.
            cashdrawer.Claim(1000)

            '  An enabled device issues events.
            cashdrawer.DeviceEnabled = True
        Catch ex As PosControlException
            ' Close also gives up the claim, if Claim succeeded.
            cashdrawer.Close()
            cashdrawer = Nothing
            Button1.Enabled = False
            MessageBox.Show("Claim failed", "START", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Undoes the Load steps in reverse order: disable before release, and release before
    ''' close.
    ''' </summary>
    Private Sub CashDrawerDlg_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If cashdrawer Is Nothing Then Return
        ' disable the device.
        cashdrawer.DeviceEnabled = False
        ' Release the device.
        cashdrawer.Release()
        ' Close the device.
        cashdrawer.Close()
    End Sub

End Class
