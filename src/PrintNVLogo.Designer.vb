Partial Public Class PrintNVLogo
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
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboNum As System.Windows.Forms.ComboBox
    Friend WithEvents cboQuality As System.Windows.Forms.ComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboNum = New System.Windows.Forms.ComboBox()
        Me.cboQuality = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(96, 64)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(240, 40)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "&Print NV Logo"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "NV Logo # : "
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(188, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Quality : "
        '
        'cboNum
        '
        Me.cboNum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNum.Location = New System.Drawing.Point(100, 20)
        Me.cboNum.Name = "cboNum"
        Me.cboNum.Size = New System.Drawing.Size(64, 20)
        Me.cboNum.TabIndex = 6
        Me.cboNum.Text = "cboNum"
        '
        'cboQuality
        '
        Me.cboQuality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQuality.Location = New System.Drawing.Point(248, 20)
        Me.cboQuality.Name = "cboQuality"
        Me.cboQuality.Size = New System.Drawing.Size(176, 20)
        Me.cboQuality.TabIndex = 7
        Me.cboQuality.Text = "cboQuality"
        '
        'PrintNVLogo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(440, 134)
        Me.Controls.Add(Me.cboQuality)
        Me.Controls.Add(Me.cboNum)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "PrintNVLogo"
        Me.Text = "Print NV Logo"
        Me.ResumeLayout(False)

    End Sub

End Class
