Partial Class PrintMemoryBitmapDlg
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
    Friend WithEvents AxOPOSPOSPrinter As AxOposPOSPrinter_CCO.AxOPOSPOSPrinter
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PrintMemoryBitmapDlg))
        Me.Button1 = New System.Windows.Forms.Button
        Me.AxOPOSPOSPrinter = New AxOposPOSPrinter_CCO.AxOPOSPOSPrinter
        CType(Me.AxOPOSPOSPrinter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(24, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(240, 40)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "&Print Memory Bitmap"
        '
        'AxOPOSPOSPrinter
        '
        Me.AxOPOSPOSPrinter.Enabled = True
        Me.AxOPOSPOSPrinter.Location = New System.Drawing.Point(0, 0)
        Me.AxOPOSPOSPrinter.Name = "AxOPOSPOSPrinter"
        Me.AxOPOSPOSPrinter.OcxState = CType(resources.GetObject("AxOPOSPOSPrinter.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxOPOSPOSPrinter.Size = New System.Drawing.Size(32, 24)
        Me.AxOPOSPOSPrinter.TabIndex = 2
        Me.AxOPOSPOSPrinter.Visible = False
        '
        'PrintMemoryBitmapDlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(292, 86)
        Me.Controls.Add(Me.AxOPOSPOSPrinter)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "PrintMemoryBitmapDlg"
        Me.Text = "Print Memory Bitmap"
        CType(Me.AxOPOSPOSPrinter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
