' A dialog whose OK and Cancel buttons each set a matching DialogResult and close the form, so a
' caller of ShowDialog can tell which button was pressed.
Imports VB.NET_Sample
Namespace Global.vbDotNETSample
Public Class DlgFieldValue

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' This value is what ShowDialog returns to the caller once the form closes.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DlgFieldValue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
