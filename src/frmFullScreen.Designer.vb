Partial Class frmFullScreen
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

    Friend WithEvents chartRENTETEC As C1.Win.C1Chart3D.C1Chart3D
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.chartRENTETEC = New C1.Win.C1Chart3D.C1Chart3D
        Me.SuspendLayout()
        '
        'chartRENTETEC
        '
        Me.chartRENTETEC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartRENTETEC.Location = New System.Drawing.Point(0, 0)
        Me.chartRENTETEC.Name = "chartRENTETEC"
        Me.chartRENTETEC.Size = New System.Drawing.Size(792, 566)
        Me.chartRENTETEC.TabIndex = 0
        '
        'frmFullScreen
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.chartRENTETEC)
        Me.Name = "frmFullScreen"
        Me.Text = "Weighted Wavelet Z-Transform"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub

End Class
