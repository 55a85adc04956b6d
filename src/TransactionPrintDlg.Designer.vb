<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TransactionPrintDlg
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

    Friend WithEvents AxOPOSPOSPrinter1 As AxOposPOSPrinter_CCO.AxOPOSPOSPrinter
    Friend WithEvents Button1 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TransactionPrintDlg))
        Me.Button1 = New System.Windows.Forms.Button
        Me.AxOPOSPOSPrinter1 = New AxOposPOSPrinter_CCO.AxOPOSPOSPrinter
        CType(Me.AxOPOSPOSPrinter1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.Button1.Location = New System.Drawing.Point(26, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(240, 40)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Transaction &Print"
        Me.AxOPOSPOSPrinter1.Enabled = True
        Me.AxOPOSPOSPrinter1.Location = New System.Drawing.Point(4, 1)
        Me.AxOPOSPOSPrinter1.Name = "AxOPOSPOSPrinter1"
        Me.AxOPOSPOSPrinter1.OcxState = CType(resources.GetObject("AxOPOSPOSPrinter1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxOPOSPOSPrinter1.Size = New System.Drawing.Size(22, 23)
        Me.AxOPOSPOSPrinter1.TabIndex = 2
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(290, 88)
        Me.Controls.Add(Me.AxOPOSPOSPrinter1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "TransactionPrintDlg"
        Me.Text = "TransactionPrintDlg"
        CType(Me.AxOPOSPOSPrinter1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
End Class
