Partial Public Class MainDlg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Private WithEvents txtLDN As System.Windows.Forms.TextBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.txtLDN = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(20, 69)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(285, 40)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "&Transaction Print"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(20, 117)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(285, 40)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Print &BarCode"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(20, 165)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(285, 40)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "&Print Bitmap"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(20, 213)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(285, 40)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "&Asynchronous Print"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(20, 261)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(285, 40)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "Print &2D BarCode"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(20, 309)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(285, 40)
        Me.Button7.TabIndex = 6
        Me.Button7.Text = "Print NV &Logo"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(20, 409)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(285, 40)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "E&xit"
        '
        'txtLDN
        '
        Me.txtLDN.Location = New System.Drawing.Point(206, 26)
        Me.txtLDN.Name = "txtLDN"
        Me.txtLDN.Size = New System.Drawing.Size(99, 21)
        Me.txtLDN.TabIndex = 13
        Me.txtLDN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(18, 31)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(184, 12)
        Me.label1.TabIndex = 12
        Me.label1.Text = "LDN ( Logical Device Name ) : "
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(20, 357)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(285, 40)
        Me.Button5.TabIndex = 14
        Me.Button5.Text = "&Open CashDrawer"
        '
        'MainDlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(328, 470)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.txtLDN)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Name = "MainDlg"
        Me.Text = "OPOS VB.NET Sample"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
