<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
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

    Friend WithEvents TextBoxUserID As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPasscode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCustomMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxReturn As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TextBoxUserID = New System.Windows.Forms.TextBox()
        Me.TextBoxPasscode = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxReturn = New System.Windows.Forms.TextBox()
        Me.TextBoxCustomMessage = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TextBoxUserID
        '
        Me.TextBoxUserID.Location = New System.Drawing.Point(176, 20)
        Me.TextBoxUserID.Name = "TextBoxUserID"
        Me.TextBoxUserID.Size = New System.Drawing.Size(104, 20)
        Me.TextBoxUserID.TabIndex = 0
        '
        'TextBoxPasscode
        '
        Me.TextBoxPasscode.Location = New System.Drawing.Point(176, 52)
        Me.TextBoxPasscode.Name = "TextBoxPasscode"
        Me.TextBoxPasscode.Size = New System.Drawing.Size(104, 20)
        Me.TextBoxPasscode.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(128, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "UserID:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(82, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "PIN or Password:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(131, 95)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(152, 24)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Authenticate"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 160)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Return"
        '
        'TextBoxReturn
        '
        Me.TextBoxReturn.Location = New System.Drawing.Point(48, 156)
        Me.TextBoxReturn.Name = "TextBoxReturn"
        Me.TextBoxReturn.Size = New System.Drawing.Size(336, 20)
        Me.TextBoxReturn.TabIndex = 9
        '
        'TextBoxCustomMessage
        '
        Me.TextBoxCustomMessage.Location = New System.Drawing.Point(105, 198)
        Me.TextBoxCustomMessage.Name = "TextBoxCustomMessage"
        Me.TextBoxCustomMessage.Size = New System.Drawing.Size(276, 20)
        Me.TextBoxCustomMessage.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 201)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Custom Message"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(396, 270)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxCustomMessage)
        Me.Controls.Add(Me.TextBoxReturn)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxPasscode)
        Me.Controls.Add(Me.TextBoxUserID)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
