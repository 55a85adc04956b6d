' Lets the user open a cash drawer named by MainDlg.strLDN. Load opens the device, claims it and
' enables it in that order, and the button is disabled if any step fails. Closing the form undoes
' the same steps in reverse.
Partial Public Class OpenCashDrawerDlg

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The button stays disabled while the drawer call runs, so repeated clicks cannot stack
        ' up.
        Button1.Enabled = False                         ' CashDrawer OPEN
        AxOPOSCashDrawer1.OpenDrawer()                          ' Check Status 
        ' Waiting only makes sense if the drawer can report whether it is open or closed.
        If AxOPOSCashDrawer1.CapStatus Then
            ' Under UPOS this blocks until the drawer closes, beeping at 1000 Hz for 100 ms every
            ' 1000 ms once it has stayed open 5000 ms.
            AxOPOSCashDrawer1.WaitForDrawerClose(5000, 1000, 100, 1000)
        End If
        Button1.Enabled = True
    End Sub

    Private Sub OpenCashDrawerDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' A nonzero result means failure, and the dialog then stays open without a usable
            ' device.
            If (AxOPOSCashDrawer1.Open(MainDlg.strLDN) <> 0) Then
                Button1.Enabled = False
                MessageBox.Show("This device(" + MainDlg.strLDN + ") has not been registered, or cannot use.")
                Return
            End If
            If (AxOPOSCashDrawer1.ClaimDevice(1000) <> 0) Then
                ' Close undoes the successful Open so the device is not left open but unclaimed.
                AxOPOSCashDrawer1.Close()
                Button1.Enabled = False
                MessageBox.Show("ClaimDevice failed", "START", MessageBoxButtons.OK)
                Return
            End If
            AxOPOSCashDrawer1.DeviceEnabled = True
        Catch ex As Exception
            Button1.Enabled = False
            MessageBox.Show("Start OPOS ERROR : " + ex.ToString(), "START", MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub OpenCashDrawerDlg_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        AxOPOSCashDrawer1.DeviceEnabled = False
        AxOPOSCashDrawer1.ReleaseDevice()
        AxOPOSCashDrawer1.Close()
    End Sub
End Class
