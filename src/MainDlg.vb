' Main menu for the OPOS samples that keeps the logical device name and opens one sample dialog
' per button. The name starts as "Unit1", and every edit to the text box copies it into the public
' field strLDN. The dialogs read MainDlg.strLDN when they load, so a new name only affects dialogs
' opened after the edit. Each button shows its dialog modally, waits until it closes, then
' disposes it before control returns to the menu.
Partial Public Class MainDlg

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Logical device name passed to the device Open call by the sample dialogs.
    ''' </summary>
    Public strLDN As String

    Private Sub MainDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Assigning Text may already raise TextChanged, but the direct copy below sets the field
        ' either way.
        txtLDN.Text = "Unit1"
        strLDN = txtLDN.Text
    End Sub

    Private Sub txtLDN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLDN.TextChanged
        strLDN = txtLDN.Text
    End Sub

    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' ShowDialog blocks until the user closes the dialog; Dispose then frees the form and the
        ' device control it hosts.
        Dim dlg As New TransactionPrintDlg
        dlg.ShowDialog()     'PrintCommand Sample Dialog
        dlg.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim dlg As New PrintBarCodeDlg
        dlg.ShowDialog()     'PrintBarCode Sample Dialog
        dlg.Dispose()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim dlg As New PrintBitmapDlg
        dlg.ShowDialog()     'PrintBitmap Sample Dialog
        dlg.Dispose()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim dlg As New AsynchronousPrintDlg
        dlg.ShowDialog()     'AsyncModeSample Dialog
        dlg.Dispose()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim dlg As New Print2DBarCodeDlg
        dlg.ShowDialog()     'Print2DBarCodeSample Dialog
        dlg.Dispose()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim dlg As New PrintNVLogoDlg
        dlg.ShowDialog()
        dlg.Dispose()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim dlg As New OpenCashDrawerDlg
        dlg.ShowDialog()     'CashDrawerOpenSample Dialog
        dlg.Dispose()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' The form is disposed directly rather than closed.
        Me.Dispose(True)
    End Sub
End Class
