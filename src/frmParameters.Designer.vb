Partial Class frmParameters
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
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtLowTime As System.Windows.Forms.TextBox
    Friend WithEvents txtConst As System.Windows.Forms.TextBox
    Friend WithEvents txtFreqStep As System.Windows.Forms.TextBox
    Friend WithEvents txtHighFreq As System.Windows.Forms.TextBox
    Friend WithEvents txtLowFreq As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeStep As System.Windows.Forms.TextBox
    Friend WithEvents txtHighTime As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtBinWidth As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmParameters))
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtLowTime = New System.Windows.Forms.TextBox
        Me.txtConst = New System.Windows.Forms.TextBox
        Me.txtFreqStep = New System.Windows.Forms.TextBox
        Me.txtHighFreq = New System.Windows.Forms.TextBox
        Me.txtLowFreq = New System.Windows.Forms.TextBox
        Me.txtTimeStep = New System.Windows.Forms.TextBox
        Me.txtHighTime = New System.Windows.Forms.TextBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.txtBinWidth = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(224, 40)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "Please Enter the Parameters Below (Default Values Provided)"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Low Time:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "High Time:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 16)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Time Step:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 16)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "Low Frequency:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 16)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "High Frequency:"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 16)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "Frequency Step:"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 192)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 16)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "Constant:"
        '
        'txtLowTime
        '
        Me.txtLowTime.Location = New System.Drawing.Point(128, 48)
        Me.txtLowTime.Name = "txtLowTime"
        Me.txtLowTime.TabIndex = 2
        Me.txtLowTime.Text = ""
        '
        'txtConst
        '
        Me.txtConst.Location = New System.Drawing.Point(128, 192)
        Me.txtConst.Name = "txtConst"
        Me.txtConst.TabIndex = 8
        Me.txtConst.Text = ""
        '
        'txtFreqStep
        '
        Me.txtFreqStep.Location = New System.Drawing.Point(128, 168)
        Me.txtFreqStep.Name = "txtFreqStep"
        Me.txtFreqStep.TabIndex = 7
        Me.txtFreqStep.Text = ""
        '
        'txtHighFreq
        '
        Me.txtHighFreq.Location = New System.Drawing.Point(128, 144)
        Me.txtHighFreq.Name = "txtHighFreq"
        Me.txtHighFreq.TabIndex = 6
        Me.txtHighFreq.Text = ""
        '
        'txtLowFreq
        '
        Me.txtLowFreq.Location = New System.Drawing.Point(128, 120)
        Me.txtLowFreq.Name = "txtLowFreq"
        Me.txtLowFreq.TabIndex = 5
        Me.txtLowFreq.Text = ""
        '
        'txtTimeStep
        '
        Me.txtTimeStep.Location = New System.Drawing.Point(128, 96)
        Me.txtTimeStep.Name = "txtTimeStep"
        Me.txtTimeStep.TabIndex = 4
        Me.txtTimeStep.Text = ""
        '
        'txtHighTime
        '
        Me.txtHighTime.Location = New System.Drawing.Point(128, 72)
        Me.txtHighTime.Name = "txtHighTime"
        Me.txtHighTime.TabIndex = 3
        Me.txtHighTime.Text = ""
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(160, 256)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(80, 256)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'txtBinWidth
        '
        Me.txtBinWidth.Location = New System.Drawing.Point(128, 216)
        Me.txtBinWidth.Name = "txtBinWidth"
        Me.txtBinWidth.TabIndex = 48
        Me.txtBinWidth.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 216)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(128, 16)
        Me.Label9.TabIndex = 49
        Me.Label9.Text = "Bin width (days):"
        '
        'frmParameters
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(242, 288)
        Me.Controls.Add(Me.txtBinWidth)
        Me.Controls.Add(Me.txtHighTime)
        Me.Controls.Add(Me.txtTimeStep)
        Me.Controls.Add(Me.txtLowFreq)
        Me.Controls.Add(Me.txtHighFreq)
        Me.Controls.Add(Me.txtFreqStep)
        Me.Controls.Add(Me.txtConst)
        Me.Controls.Add(Me.txtLowTime)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmParameters"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "User Specifications"
        Me.ResumeLayout(False)

    End Sub

End Class
