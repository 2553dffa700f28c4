Partial Class frmAnalysis2
#Region " Windows Form Designer generated code "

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

    Friend WithEvents tpInspection As System.Windows.Forms.TabPage
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents gbStat As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents C1CmdHolder As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents cmdOpenData As C1.Win.C1Command.C1Command
    Friend WithEvents cmdStartAnalysis As C1.Win.C1Command.C1Command
    Friend WithEvents cmdClose As C1.Win.C1Command.C1Command
    Friend WithEvents cmdBack As C1.Win.C1Command.C1Command
    Friend WithEvents cmdZoomIn As C1.Win.C1Command.C1Command
    Friend WithEvents cmdZoomOut As C1.Win.C1Command.C1Command
    Friend WithEvents cmdForward As C1.Win.C1Command.C1Command
    Friend WithEvents cmdToggleDataPoint As C1.Win.C1Command.C1Command
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents cmdSave As C1.Win.C1Command.C1Command
    Friend WithEvents cmdOpenRENTETECResult As C1.Win.C1Command.C1Command
    Friend WithEvents cmdMorePlots As C1.Win.C1Command.C1Command
    Friend WithEvents toolTipDef As System.Windows.Forms.ToolTip
    Friend WithEvents ctxMenuData As C1.Win.C1Command.C1ContextMenu
    Friend WithEvents C1CommandLink14 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink15 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink16 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdReset As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink17 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdDeactivate As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink18 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdActivate As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents chartObs As C1.Win.C1Chart.C1Chart
    Friend WithEvents tab As System.Windows.Forms.TabControl
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblNbrOfDataPoints As System.Windows.Forms.Label
    Friend WithEvents lblFromJD As System.Windows.Forms.Label
    Friend WithEvents lblToJD As System.Windows.Forms.Label
    Friend WithEvents lblAverage As System.Windows.Forms.Label
    Friend WithEvents lblStd As System.Windows.Forms.Label
    Friend WithEvents C1CommandLink3 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdUseLines As C1.Win.C1Command.C1Command
    Friend WithEvents tpResults As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblConstant As System.Windows.Forms.Label
    Friend WithEvents lblFreqStep As System.Windows.Forms.Label
    Friend WithEvents lblHighFreq As System.Windows.Forms.Label
    Friend WithEvents lblLowFreq As System.Windows.Forms.Label
    Friend WithEvents lblTimeStep As System.Windows.Forms.Label
    Friend WithEvents lblHighTime As System.Windows.Forms.Label
    Friend WithEvents lblLowTime As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tpContour As System.Windows.Forms.TabPage
    Friend WithEvents tpPer As System.Windows.Forms.TabPage
    Friend WithEvents tpAmp As System.Windows.Forms.TabPage
    Friend WithEvents chartAmplitude As C1.Win.C1Chart.C1Chart
    Friend WithEvents chartPeriod As C1.Win.C1Chart.C1Chart
    Friend WithEvents chartRENTETEC As C1.Win.C1Chart3D.C1Chart3D
    Friend WithEvents btnFullScreen As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbHistory As System.Windows.Forms.ListBox
    Friend WithEvents btnKeep As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnRename As System.Windows.Forms.Button
    Friend WithEvents tpFreq As System.Windows.Forms.TabPage
    Friend WithEvents chartFreq As C1.Win.C1Chart.C1Chart
    Friend WithEvents tabAnalysis As System.Windows.Forms.TabControl
    Friend WithEvents txtBinWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblBinWidth As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tmrStat As System.Windows.Forms.Timer
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblSelHowTo As System.Windows.Forms.LinkLabel
    Friend WithEvents lblTimeBetweenObs As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.C1CmdHolder = New C1.Win.C1Command.C1CommandHolder
        Me.ctxMenuData = New C1.Win.C1Command.C1ContextMenu
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink
        Me.cmdUseLines = New C1.Win.C1Command.C1Command
        Me.tab = New System.Windows.Forms.TabControl
        Me.tpInspection = New System.Windows.Forms.TabPage
        Me.chartObs = New C1.Win.C1Chart.C1Chart
        Me.gbStat = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblNbrOfDataPoints = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblFromJD = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblToJD = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblAverage = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.lblStd = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblTimeBetweenObs = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtBinWidth = New System.Windows.Forms.TextBox
        Me.lblSelHowTo = New System.Windows.Forms.LinkLabel
        Me.tpResults = New System.Windows.Forms.TabPage
        Me.tabAnalysis = New System.Windows.Forms.TabControl
        Me.tpContour = New System.Windows.Forms.TabPage
        Me.chartRENTETEC = New C1.Win.C1Chart3D.C1Chart3D
        Me.tpFreq = New System.Windows.Forms.TabPage
        Me.chartFreq = New C1.Win.C1Chart.C1Chart
        Me.tpPer = New System.Windows.Forms.TabPage
        Me.chartPeriod = New C1.Win.C1Chart.C1Chart
        Me.tpAmp = New System.Windows.Forms.TabPage
        Me.chartAmplitude = New C1.Win.C1Chart.C1Chart
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblLowTime = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblHighTime = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblTimeStep = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblLowFreq = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblHighFreq = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblFreqStep = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblConstant = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblBinWidth = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lbHistory = New System.Windows.Forms.ListBox
        Me.btnKeep = New System.Windows.Forms.Button
        Me.btnRename = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnFullScreen = New System.Windows.Forms.Button
        Me.tmrStat = New System.Windows.Forms.Timer(Me.components)
        CType(Me.C1CmdHolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab.SuspendLayout()
        Me.tpInspection.SuspendLayout()
        Me.gbStat.SuspendLayout()
        Me.tpResults.SuspendLayout()
        Me.tabAnalysis.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'C1CmdHolder
        '
        Me.C1CmdHolder.Commands.Add(Me.ctxMenuData)
        Me.C1CmdHolder.Commands.Add(Me.cmdUseLines)
        Me.C1CmdHolder.Owner = Me
        Me.C1CmdHolder.SetC1ContextMenu(Me.chartObs, Me.ctxMenuData)
        '
        'ctxMenuData
        '
        Me.ctxMenuData.CommandLinks.Add(Me.C1CommandLink3)
        Me.ctxMenuData.Name = "ctxMenuData"
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.Command = Me.cmdUseLines
        '
        'cmdUseLines
        '
        Me.cmdUseLines.CheckAutoToggle = True
        Me.cmdUseLines.Name = "cmdUseLines"
        Me.cmdUseLines.Text = "Use Lines"
        '
        'tab
        '
        Me.tab.Controls.Add(Me.tpInspection)
        Me.tab.Controls.Add(Me.tpResults)
        Me.tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab.Location = New System.Drawing.Point(0, 0)
        Me.tab.Name = "tab"
        Me.tab.SelectedIndex = 0
        Me.tab.Size = New System.Drawing.Size(792, 520)
        Me.tab.TabIndex = 0
        '
        'tpInspection
        '
        Me.tpInspection.Controls.Add(Me.chartObs)
        Me.tpInspection.Controls.Add(Me.gbStat)
        Me.tpInspection.Controls.Add(Me.Label1)
        Me.tpInspection.Controls.Add(Me.txtBinWidth)
        Me.tpInspection.Controls.Add(Me.lblSelHowTo)
        Me.tpInspection.Location = New System.Drawing.Point(4, 22)
        Me.tpInspection.Name = "tpInspection"
        Me.tpInspection.Size = New System.Drawing.Size(784, 494)
        Me.tpInspection.TabIndex = 0
        Me.tpInspection.Text = "Light Curve Inspection"
        '
        'chartObs
        '
        Me.chartObs.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.chartObs.Location = New System.Drawing.Point(8, 8)
        Me.chartObs.Name = "chartObs"
        Me.chartObs.Size = New System.Drawing.Size(560, 478)
        Me.chartObs.TabIndex = 0
        '
        'gbStat
        '
        Me.gbStat.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbStat.Controls.Add(Me.Label2)
        Me.gbStat.Controls.Add(Me.lblNbrOfDataPoints)
        Me.gbStat.Controls.Add(Me.Label3)
        Me.gbStat.Controls.Add(Me.lblFromJD)
        Me.gbStat.Controls.Add(Me.Label4)
        Me.gbStat.Controls.Add(Me.lblToJD)
        Me.gbStat.Controls.Add(Me.Label5)
        Me.gbStat.Controls.Add(Me.lblAverage)
        Me.gbStat.Controls.Add(Me.Label21)
        Me.gbStat.Controls.Add(Me.lblStd)
        Me.gbStat.Controls.Add(Me.Label15)
        Me.gbStat.Controls.Add(Me.lblTimeBetweenObs)
        Me.gbStat.Location = New System.Drawing.Point(576, 8)
        Me.gbStat.Name = "gbStat"
        Me.gbStat.Size = New System.Drawing.Size(200, 176)
        Me.gbStat.TabIndex = 1
        Me.gbStat.TabStop = False
        Me.gbStat.Text = "Statistics"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Data points:"
        '
        'lblNbrOfDataPoints
        '
        Me.lblNbrOfDataPoints.Location = New System.Drawing.Point(118, 24)
        Me.lblNbrOfDataPoints.Name = "lblNbrOfDataPoints"
        Me.lblNbrOfDataPoints.Size = New System.Drawing.Size(76, 16)
        Me.lblNbrOfDataPoints.TabIndex = 1
        Me.lblNbrOfDataPoints.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "From JD:"
        '
        'lblFromJD
        '
        Me.lblFromJD.Location = New System.Drawing.Point(118, 48)
        Me.lblFromJD.Name = "lblFromJD"
        Me.lblFromJD.Size = New System.Drawing.Size(76, 16)
        Me.lblFromJD.TabIndex = 3
        Me.lblFromJD.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "To JD:"
        '
        'lblToJD
        '
        Me.lblToJD.Location = New System.Drawing.Point(118, 72)
        Me.lblToJD.Name = "lblToJD"
        Me.lblToJD.Size = New System.Drawing.Size(76, 16)
        Me.lblToJD.TabIndex = 5
        Me.lblToJD.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Average:"
        '
        'lblAverage
        '
        Me.lblAverage.Location = New System.Drawing.Point(118, 96)
        Me.lblAverage.Name = "lblAverage"
        Me.lblAverage.Size = New System.Drawing.Size(76, 16)
        Me.lblAverage.TabIndex = 7
        Me.lblAverage.Text = ""
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 120)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(110, 16)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "Std. deviation:"
        '
        'lblStd
        '
        Me.lblStd.Location = New System.Drawing.Point(118, 120)
        Me.lblStd.Name = "lblStd"
        Me.lblStd.Size = New System.Drawing.Size(76, 16)
        Me.lblStd.TabIndex = 9
        Me.lblStd.Text = ""
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 144)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(110, 16)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Time between obs.:"
        '
        'lblTimeBetweenObs
        '
        Me.lblTimeBetweenObs.Location = New System.Drawing.Point(118, 144)
        Me.lblTimeBetweenObs.Name = "lblTimeBetweenObs"
        Me.lblTimeBetweenObs.Size = New System.Drawing.Size(76, 16)
        Me.lblTimeBetweenObs.TabIndex = 11
        Me.lblTimeBetweenObs.Text = ""
        '
        'Label1
        '
        Me.Label1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(576, 196)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Bin width (days):"
        '
        'txtBinWidth
        '
        Me.txtBinWidth.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtBinWidth.Location = New System.Drawing.Point(694, 194)
        Me.txtBinWidth.Name = "txtBinWidth"
        Me.txtBinWidth.Size = New System.Drawing.Size(80, 20)
        Me.txtBinWidth.TabIndex = 3
        Me.txtBinWidth.Text = "0"
        '
        'lblSelHowTo
        '
        Me.lblSelHowTo.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblSelHowTo.Location = New System.Drawing.Point(576, 228)
        Me.lblSelHowTo.Name = "lblSelHowTo"
        Me.lblSelHowTo.Size = New System.Drawing.Size(200, 16)
        Me.lblSelHowTo.TabIndex = 4
        Me.lblSelHowTo.TabStop = True
        Me.lblSelHowTo.Text = "How to make a selection"
        '
        'tpResults
        '
        Me.tpResults.Controls.Add(Me.tabAnalysis)
        Me.tpResults.Controls.Add(Me.GroupBox1)
        Me.tpResults.Controls.Add(Me.GroupBox2)
        Me.tpResults.Controls.Add(Me.btnFullScreen)
        Me.tpResults.Location = New System.Drawing.Point(4, 22)
        Me.tpResults.Name = "tpResults"
        Me.tpResults.Size = New System.Drawing.Size(784, 494)
        Me.tpResults.TabIndex = 1
        Me.tpResults.Text = "RENTETEC Analysis Results"
        '
        'tabAnalysis
        '
        Me.tabAnalysis.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabAnalysis.Controls.Add(Me.tpContour)
        Me.tabAnalysis.Controls.Add(Me.tpFreq)
        Me.tabAnalysis.Controls.Add(Me.tpPer)
        Me.tabAnalysis.Controls.Add(Me.tpAmp)
        Me.tabAnalysis.Location = New System.Drawing.Point(8, 8)
        Me.tabAnalysis.Name = "tabAnalysis"
        Me.tabAnalysis.SelectedIndex = 0
        Me.tabAnalysis.Size = New System.Drawing.Size(560, 478)
        Me.tabAnalysis.TabIndex = 0
        '
        'tpContour
        '
        Me.tpContour.Controls.Add(Me.chartRENTETEC)
        Me.tpContour.Location = New System.Drawing.Point(4, 22)
        Me.tpContour.Name = "tpContour"
        Me.tpContour.Size = New System.Drawing.Size(552, 452)
        Me.tpContour.TabIndex = 0
        Me.tpContour.Text = "Contour"
        '
        'chartRENTETEC
        '
        Me.chartRENTETEC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartRENTETEC.Location = New System.Drawing.Point(0, 0)
        Me.chartRENTETEC.Name = "chartRENTETEC"
        Me.chartRENTETEC.Size = New System.Drawing.Size(552, 452)
        Me.chartRENTETEC.TabIndex = 0
        '
        'tpFreq
        '
        Me.tpFreq.Controls.Add(Me.chartFreq)
        Me.tpFreq.Location = New System.Drawing.Point(4, 22)
        Me.tpFreq.Name = "tpFreq"
        Me.tpFreq.Size = New System.Drawing.Size(552, 452)
        Me.tpFreq.TabIndex = 1
        Me.tpFreq.Text = "Frequency"
        '
        'chartFreq
        '
        Me.chartFreq.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartFreq.Location = New System.Drawing.Point(0, 0)
        Me.chartFreq.Name = "chartFreq"
        Me.chartFreq.Size = New System.Drawing.Size(552, 452)
        Me.chartFreq.TabIndex = 0
        '
        'tpPer
        '
        Me.tpPer.Controls.Add(Me.chartPeriod)
        Me.tpPer.Location = New System.Drawing.Point(4, 22)
        Me.tpPer.Name = "tpPer"
        Me.tpPer.Size = New System.Drawing.Size(552, 452)
        Me.tpPer.TabIndex = 2
        Me.tpPer.Text = "Period"
        '
        'chartPeriod
        '
        Me.chartPeriod.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartPeriod.Location = New System.Drawing.Point(0, 0)
        Me.chartPeriod.Name = "chartPeriod"
        Me.chartPeriod.Size = New System.Drawing.Size(552, 452)
        Me.chartPeriod.TabIndex = 0
        '
        'tpAmp
        '
        Me.tpAmp.Controls.Add(Me.chartAmplitude)
        Me.tpAmp.Location = New System.Drawing.Point(4, 22)
        Me.tpAmp.Name = "tpAmp"
        Me.tpAmp.Size = New System.Drawing.Size(552, 452)
        Me.tpAmp.TabIndex = 3
        Me.tpAmp.Text = "Amplitude"
        '
        'chartAmplitude
        '
        Me.chartAmplitude.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartAmplitude.Location = New System.Drawing.Point(0, 0)
        Me.chartAmplitude.Name = "chartAmplitude"
        Me.chartAmplitude.Size = New System.Drawing.Size(552, 452)
        Me.chartAmplitude.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.lblLowTime)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.lblHighTime)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.lblTimeStep)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.lblLowFreq)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.lblHighFreq)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.lblFreqStep)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.lblConstant)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.lblBinWidth)
        Me.GroupBox1.Location = New System.Drawing.Point(576, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 224)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parameters"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Low Time:"
        '
        'lblLowTime
        '
        Me.lblLowTime.Location = New System.Drawing.Point(108, 24)
        Me.lblLowTime.Name = "lblLowTime"
        Me.lblLowTime.Size = New System.Drawing.Size(88, 16)
        Me.lblLowTime.TabIndex = 1
        Me.lblLowTime.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 16)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "High Time:"
        '
        'lblHighTime
        '
        Me.lblHighTime.Location = New System.Drawing.Point(108, 48)
        Me.lblHighTime.Name = "lblHighTime"
        Me.lblHighTime.Size = New System.Drawing.Size(88, 16)
        Me.lblHighTime.TabIndex = 3
        Me.lblHighTime.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 16)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Time Step:"
        '
        'lblTimeStep
        '
        Me.lblTimeStep.Location = New System.Drawing.Point(108, 72)
        Me.lblTimeStep.Name = "lblTimeStep"
        Me.lblTimeStep.Size = New System.Drawing.Size(88, 16)
        Me.lblTimeStep.TabIndex = 5
        Me.lblTimeStep.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 16)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Low Frequency:"
        '
        'lblLowFreq
        '
        Me.lblLowFreq.Location = New System.Drawing.Point(108, 96)
        Me.lblLowFreq.Name = "lblLowFreq"
        Me.lblLowFreq.Size = New System.Drawing.Size(88, 16)
        Me.lblLowFreq.TabIndex = 7
        Me.lblLowFreq.Text = ""
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 16)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "High Frequency:"
        '
        'lblHighFreq
        '
        Me.lblHighFreq.Location = New System.Drawing.Point(108, 120)
        Me.lblHighFreq.Name = "lblHighFreq"
        Me.lblHighFreq.Size = New System.Drawing.Size(88, 16)
        Me.lblHighFreq.TabIndex = 9
        Me.lblHighFreq.Text = ""
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 144)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 16)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Frequency Step:"
        '
        'lblFreqStep
        '
        Me.lblFreqStep.Location = New System.Drawing.Point(108, 144)
        Me.lblFreqStep.Name = "lblFreqStep"
        Me.lblFreqStep.Size = New System.Drawing.Size(88, 16)
        Me.lblFreqStep.TabIndex = 11
        Me.lblFreqStep.Text = ""
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 168)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 16)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Constant:"
        '
        'lblConstant
        '
        Me.lblConstant.Location = New System.Drawing.Point(108, 168)
        Me.lblConstant.Name = "lblConstant"
        Me.lblConstant.Size = New System.Drawing.Size(88, 16)
        Me.lblConstant.TabIndex = 13
        Me.lblConstant.Text = ""
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 192)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 16)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Bin Width:"
        '
        'lblBinWidth
        '
        Me.lblBinWidth.Location = New System.Drawing.Point(108, 192)
        Me.lblBinWidth.Name = "lblBinWidth"
        Me.lblBinWidth.Size = New System.Drawing.Size(88, 16)
        Me.lblBinWidth.TabIndex = 15
        Me.lblBinWidth.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.lbHistory)
        Me.GroupBox2.Controls.Add(Me.btnKeep)
        Me.GroupBox2.Controls.Add(Me.btnRename)
        Me.GroupBox2.Controls.Add(Me.btnDelete)
        Me.GroupBox2.Location = New System.Drawing.Point(576, 240)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 200)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "History"
        '
        'lbHistory
        '
        Me.lbHistory.Location = New System.Drawing.Point(8, 20)
        Me.lbHistory.Name = "lbHistory"
        Me.lbHistory.Size = New System.Drawing.Size(184, 134)
        Me.lbHistory.TabIndex = 0
        '
        'btnKeep
        '
        Me.btnKeep.Location = New System.Drawing.Point(8, 164)
        Me.btnKeep.Name = "btnKeep"
        Me.btnKeep.Size = New System.Drawing.Size(58, 24)
        Me.btnKeep.TabIndex = 1
        Me.btnKeep.Text = "Keep"
        '
        'btnRename
        '
        Me.btnRename.Location = New System.Drawing.Point(70, 164)
        Me.btnRename.Name = "btnRename"
        Me.btnRename.Size = New System.Drawing.Size(58, 24)
        Me.btnRename.TabIndex = 2
        Me.btnRename.Text = "Rename"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(132, 164)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(58, 24)
        Me.btnDelete.TabIndex = 3
        Me.btnDelete.Text = "Delete"
        '
        'btnFullScreen
        '
        Me.btnFullScreen.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnFullScreen.Location = New System.Drawing.Point(576, 448)
        Me.btnFullScreen.Name = "btnFullScreen"
        Me.btnFullScreen.Size = New System.Drawing.Size(200, 24)
        Me.btnFullScreen.TabIndex = 3
        Me.btnFullScreen.Text = "Full Screen"
        '
        'tmrStat
        '
        Me.tmrStat.Enabled = True
        Me.tmrStat.Interval = 300
        '
        'frmAnalysis2
        '
        Me.ClientSize = New System.Drawing.Size(792, 520)
        Me.Controls.Add(Me.tab)
        Me.KeyPreview = True
        Me.Name = "frmAnalysis2"
        Me.Text = "Analysis"
        CType(Me.C1CmdHolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab.ResumeLayout(False)
        Me.tpInspection.ResumeLayout(False)
        Me.gbStat.ResumeLayout(False)
        Me.tpResults.ResumeLayout(False)
        Me.tabAnalysis.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
