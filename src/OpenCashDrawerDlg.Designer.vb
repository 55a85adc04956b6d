Partial Public Class OpenCashDrawerDlg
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
    Friend WithEvents AxOPOSCashDrawer1 As AxOposCashDrawer_CCO.AxOPOSCashDrawer
    Friend WithEvents Button1 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OpenCashDrawerDlg))
        Me.Button1 = New System.Windows.Forms.Button
        Me.AxOPOSCashDrawer1 = New AxOposCashDrawer_CCO.AxOPOSCashDrawer
        CType(Me.AxOPOSCashDrawer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(24, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(240, 40)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "&Open CashDrawer"
        '
        'AxOPOSCashDrawer1
        '
        Me.AxOPOSCashDrawer1.Enabled = True
        Me.AxOPOSCashDrawer1.Location = New System.Drawing.Point(260, 56)
        Me.AxOPOSCashDrawer1.Name = "AxOPOSCashDrawer1"
        Me.AxOPOSCashDrawer1.OcxState = CType(resources.GetObject("AxOPOSCashDrawer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxOPOSCashDrawer1.Size = New System.Drawing.Size(32, 33)
        Me.AxOPOSCashDrawer1.TabIndex = 3
        '
        'OpenCashDrawerDlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(290, 88)
        Me.Controls.Add(Me.AxOPOSCashDrawer1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "OpenCashDrawerDlg"
        Me.Text = "OpenCashDrawerDlg"
        CType(Me.AxOPOSCashDrawer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
