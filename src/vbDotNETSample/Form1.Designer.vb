Namespace Global.vbDotNETSample
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.txtIPAddress = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.rdoMJPEG = New System.Windows.Forms.RadioButton
        Me.chkListen = New System.Windows.Forms.CheckBox
        Me.chkTalk = New System.Windows.Forms.CheckBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.btnSearchDevice = New System.Windows.Forms.Button
        Me.btnPTL = New System.Windows.Forms.Button
        Me.Cam = New AxCameraControlLib.AxCamControl
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Cam, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtPassword)
        Me.GroupBox1.Controls.Add(Me.txtUserName)
        Me.GroupBox1.Controls.Add(Me.txtPort)
        Me.GroupBox1.Controls.Add(Me.txtIPAddress)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(654, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(249, 133)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Host && Account"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(125, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Password"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "User name"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(127, 94)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(108, 22)
        Me.txtPassword.TabIndex = 5
        Me.txtPassword.Text = "admin"
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(8, 94)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(108, 22)
        Me.txtUserName.TabIndex = 4
        Me.txtUserName.Text = "admin"
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(183, 41)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(52, 22)
        Me.txtPort.TabIndex = 3
        Me.txtPort.Text = "80"
        '
        'txtIPAddress
        '
        Me.txtIPAddress.Location = New System.Drawing.Point(8, 41)
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.Size = New System.Drawing.Size(150, 22)
        Me.txtIPAddress.TabIndex = 2
        Me.txtIPAddress.Text = "192.168.2.131"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(179, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Port"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "IP Address"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(653, 452)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(91, 31)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Play"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(750, 452)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(91, 31)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Stop"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton2)
        Me.GroupBox2.Controls.Add(Me.rdoMJPEG)
        Me.GroupBox2.Location = New System.Drawing.Point(654, 149)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(249, 41)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Video type"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(127, 19)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(60, 16)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "MPEG4"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'rdoMJPEG
        '
        Me.rdoMJPEG.AutoSize = True
        Me.rdoMJPEG.Checked = True
        Me.rdoMJPEG.Location = New System.Drawing.Point(9, 20)
        Me.rdoMJPEG.Name = "rdoMJPEG"
        Me.rdoMJPEG.Size = New System.Drawing.Size(58, 16)
        Me.rdoMJPEG.TabIndex = 0
        Me.rdoMJPEG.TabStop = True
        Me.rdoMJPEG.Text = "MJPEG"
        Me.rdoMJPEG.UseVisualStyleBackColor = True
        '
        'chkListen
        '
        Me.chkListen.AutoSize = True
        Me.chkListen.Location = New System.Drawing.Point(662, 207)
        Me.chkListen.Name = "chkListen"
        Me.chkListen.Size = New System.Drawing.Size(52, 16)
        Me.chkListen.TabIndex = 5
        Me.chkListen.Text = "Listen"
        Me.chkListen.UseVisualStyleBackColor = True
        '
        'chkTalk
        '
        Me.chkTalk.AutoSize = True
        Me.chkTalk.Location = New System.Drawing.Point(781, 207)
        Me.chkTalk.Name = "chkTalk"
        Me.chkTalk.Size = New System.Drawing.Size(45, 16)
        Me.chkTalk.TabIndex = 6
        Me.chkTalk.Text = "Talk"
        Me.chkTalk.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(750, 378)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(91, 31)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "Snapshot"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(653, 415)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(91, 31)
        Me.Button4.TabIndex = 8
        Me.Button4.Text = "Start Record "
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(750, 415)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(91, 31)
        Me.Button5.TabIndex = 9
        Me.Button5.Text = "Stop Record "
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(750, 341)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(91, 31)
        Me.Button6.TabIndex = 11
        Me.Button6.Text = "Restart"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(653, 341)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(91, 31)
        Me.Button7.TabIndex = 10
        Me.Button7.Text = "Factory default"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(750, 304)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(91, 31)
        Me.Button8.TabIndex = 12
        Me.Button8.Text = "Get HW SPEC"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(750, 267)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(91, 31)
        Me.Button9.TabIndex = 13
        Me.Button9.Text = "Get Parameter"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(653, 267)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(91, 31)
        Me.Button10.TabIndex = 14
        Me.Button10.Text = "Set Parameter"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'btnSearchDevice
        '
        Me.btnSearchDevice.Location = New System.Drawing.Point(750, 230)
        Me.btnSearchDevice.Name = "btnSearchDevice"
        Me.btnSearchDevice.Size = New System.Drawing.Size(91, 31)
        Me.btnSearchDevice.TabIndex = 15
        Me.btnSearchDevice.Text = "Search Device"
        Me.btnSearchDevice.UseVisualStyleBackColor = True
        '
        'btnPTL
        '
        Me.btnPTL.Location = New System.Drawing.Point(861, 267)
        Me.btnPTL.Name = "btnPTL"
        Me.btnPTL.Size = New System.Drawing.Size(42, 30)
        Me.btnPTL.TabIndex = 16
        Me.btnPTL.Text = "Left"
        Me.btnPTL.UseVisualStyleBackColor = True
        '
        'Cam
        '
        Me.Cam.Enabled = True
        Me.Cam.Location = New System.Drawing.Point(5, 8)
        Me.Cam.Name = "Cam"
        Me.Cam.OcxState = CType(resources.GetObject("Cam.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Cam.Size = New System.Drawing.Size(640, 480)
        Me.Cam.TabIndex = 0
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(909, 268)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(42, 30)
        Me.Button11.TabIndex = 17
        Me.Button11.Text = "Home"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(957, 268)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(42, 30)
        Me.Button12.TabIndex = 18
        Me.Button12.Text = "Right"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(909, 230)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(42, 30)
        Me.Button13.TabIndex = 19
        Me.Button13.Text = "Up"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(909, 305)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(42, 30)
        Me.Button14.TabIndex = 20
        Me.Button14.Text = "Down"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(880, 361)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(42, 30)
        Me.Button15.TabIndex = 21
        Me.Button15.Text = "Patrol"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(938, 361)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(42, 30)
        Me.Button16.TabIndex = 22
        Me.Button16.Text = "Stop"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1030, 520)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.btnPTL)
        Me.Controls.Add(Me.btnSearchDevice)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.chkTalk)
        Me.Controls.Add(Me.chkListen)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Cam)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.Cam, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cam As AxCameraControlLib.AxCamControl
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents txtIPAddress As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMJPEG As System.Windows.Forms.RadioButton
    Friend WithEvents chkListen As System.Windows.Forms.CheckBox
    Friend WithEvents chkTalk As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents btnSearchDevice As System.Windows.Forms.Button
    Friend WithEvents btnPTL As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label

End Class
End Namespace
