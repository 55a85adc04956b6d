Partial Class PrintBitmapDlg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents AxOPOSPOSPrinter1 As AxOposPOSPrinter_CCO.AxOPOSPOSPrinter
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintBitmapDlg))
        Me.Button1 = New System.Windows.Forms.Button
        Me.AxOPOSPOSPrinter1 = New AxOposPOSPrinter_CCO.AxOPOSPOSPrinter
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        CType(Me.AxOPOSPOSPrinter1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(24, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(240, 40)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "SetBitmap Method"
        '
        'AxOPOSPOSPrinter1
        '
        Me.AxOPOSPOSPrinter1.Enabled = True
        Me.AxOPOSPOSPrinter1.Location = New System.Drawing.Point(0, 1)
        Me.AxOPOSPOSPrinter1.Name = "AxOPOSPOSPrinter1"
        Me.AxOPOSPOSPrinter1.OcxState = CType(resources.GetObject("AxOPOSPOSPrinter1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxOPOSPOSPrinter1.Size = New System.Drawing.Size(24, 23)
        Me.AxOPOSPOSPrinter1.TabIndex = 1
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(25, 77)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(240, 40)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "PrintBitmap Method"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(25, 130)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(240, 40)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "PrintMemoryBitmap Method"
        '
        'PrintBitmapDlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(290, 195)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.AxOPOSPOSPrinter1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "PrintBitmapDlg"
        Me.Text = "PrintBitmapDlg"
        CType(Me.AxOPOSPOSPrinter1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
