Partial Class frmMain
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

    'Either the Form or MDI holds the commmand the user can set
    'the one for the MDI to true
    'Container for Command objects, named vs. C1Command.CommandHolder
    'Required for designer support - do not modify
    'the following code using the code editor
    Friend WithEvents C1CmdHolder As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1MainMenu1 As C1.Win.C1Command.C1MainMenu
    Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SFD As System.Windows.Forms.SaveFileDialog
    Friend WithEvents C1CommandLink7 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdZoomIn As C1.Win.C1Command.C1Command
    Friend WithEvents cmdZoomOut As C1.Win.C1Command.C1Command
    Friend WithEvents cmdForward As C1.Win.C1Command.C1Command
    Friend WithEvents cmdBack As C1.Win.C1Command.C1Command
    Friend WithEvents menuFile As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents menuInspection As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink15 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents menuAnalysis As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents cmdNewAnalysis As C1.Win.C1Command.C1Command
    Friend WithEvents cmdSaveAnalysis As C1.Win.C1Command.C1Command
    Friend WithEvents cmdOpenAnalysis As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink19 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents menuHelp As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents cmdDocumentation As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink21 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdAbout As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink22 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdExit As C1.Win.C1Command.C1Command
    Friend WithEvents cmdOpenFileForInspection As C1.Win.C1Command.C1Command
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents C1CommandLink29 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents menuWindow As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink30 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandMdiList1 As C1.Win.C1Command.C1CommandMdiList
    Friend WithEvents C1ToolBar1 As C1.Win.C1Command.C1ToolBar
    Friend WithEvents C1CommandLink4 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink5 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink6 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink23 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdAnalysisRun As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink16 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink24 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink25 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdSaveRun As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink12 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdOpenDataFile As C1.Win.C1Command.C1Command
    Friend WithEvents cmdMorePlots As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink14 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink26 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdReset As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink27 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdViewReults As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink18 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdShowLines As C1.Win.C1Command.C1Command
    Friend WithEvents SB As System.Windows.Forms.StatusBar
    Friend WithEvents pnlChartValue As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlPoint As System.Windows.Forms.StatusBarPanel
    Friend WithEvents C1CommandLink3 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdViewMaxFreq As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink8 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdClipboard As C1.Win.C1Command.C1Command

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.C1CmdHolder = New C1.Win.C1Command.C1CommandHolder
        Me.menuFile = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink16 = New C1.Win.C1Command.C1CommandLink
        Me.cmdNewAnalysis = New C1.Win.C1Command.C1Command
        Me.C1CommandLink24 = New C1.Win.C1Command.C1CommandLink
        Me.cmdOpenAnalysis = New C1.Win.C1Command.C1Command
        Me.C1CommandLink25 = New C1.Win.C1Command.C1CommandLink
        Me.cmdSaveAnalysis = New C1.Win.C1Command.C1Command
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink
        Me.cmdClipboard = New C1.Win.C1Command.C1Command
        Me.C1CommandLink22 = New C1.Win.C1Command.C1CommandLink
        Me.cmdExit = New C1.Win.C1Command.C1Command
        Me.menuInspection = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink18 = New C1.Win.C1Command.C1CommandLink
        Me.cmdShowLines = New C1.Win.C1Command.C1Command
        Me.C1CommandLink26 = New C1.Win.C1Command.C1CommandLink
        Me.cmdReset = New C1.Win.C1Command.C1Command
        Me.C1CommandLink12 = New C1.Win.C1Command.C1CommandLink
        Me.cmdOpenDataFile = New C1.Win.C1Command.C1Command
        Me.cmdZoomIn = New C1.Win.C1Command.C1Command
        Me.cmdZoomOut = New C1.Win.C1Command.C1Command
        Me.cmdForward = New C1.Win.C1Command.C1Command
        Me.cmdBack = New C1.Win.C1Command.C1Command
        Me.menuAnalysis = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink23 = New C1.Win.C1Command.C1CommandLink
        Me.cmdAnalysisRun = New C1.Win.C1Command.C1Command
        Me.C1CommandLink14 = New C1.Win.C1Command.C1CommandLink
        Me.cmdViewReults = New C1.Win.C1Command.C1Command
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink
        Me.cmdViewMaxFreq = New C1.Win.C1Command.C1Command
        Me.menuHelp = New C1.Win.C1Command.C1CommandMenu
        Me.cmdDocumentation = New C1.Win.C1Command.C1Command
        Me.C1CommandLink21 = New C1.Win.C1Command.C1CommandLink
        Me.cmdAbout = New C1.Win.C1Command.C1Command
        Me.cmdOpenFileForInspection = New C1.Win.C1Command.C1Command
        Me.menuWindow = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink30 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandMdiList1 = New C1.Win.C1Command.C1CommandMdiList
        Me.cmdSaveRun = New C1.Win.C1Command.C1Command
        Me.cmdMorePlots = New C1.Win.C1Command.C1Command
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink
        Me.C1MainMenu1 = New C1.Win.C1Command.C1MainMenu
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink15 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink29 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink19 = New C1.Win.C1Command.C1CommandLink
        Me.OFD = New System.Windows.Forms.OpenFileDialog
        Me.SFD = New System.Windows.Forms.SaveFileDialog
        Me.C1ToolBar1 = New C1.Win.C1Command.C1ToolBar
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink27 = New C1.Win.C1Command.C1CommandLink
        Me.SB = New System.Windows.Forms.StatusBar
        Me.pnlChartValue = New System.Windows.Forms.StatusBarPanel
        Me.pnlPoint = New System.Windows.Forms.StatusBarPanel
        CType(Me.C1CmdHolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlChartValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1CmdHolder
        '
        Me.C1CmdHolder.Commands.Add(Me.menuFile)
        Me.C1CmdHolder.Commands.Add(Me.menuInspection)
        Me.C1CmdHolder.Commands.Add(Me.cmdZoomIn)
        Me.C1CmdHolder.Commands.Add(Me.cmdZoomOut)
        Me.C1CmdHolder.Commands.Add(Me.cmdForward)
        Me.C1CmdHolder.Commands.Add(Me.cmdBack)
        Me.C1CmdHolder.Commands.Add(Me.menuAnalysis)
        Me.C1CmdHolder.Commands.Add(Me.cmdNewAnalysis)
        Me.C1CmdHolder.Commands.Add(Me.cmdSaveAnalysis)
        Me.C1CmdHolder.Commands.Add(Me.cmdOpenAnalysis)
        Me.C1CmdHolder.Commands.Add(Me.menuHelp)
        Me.C1CmdHolder.Commands.Add(Me.cmdDocumentation)
        Me.C1CmdHolder.Commands.Add(Me.cmdAbout)
        Me.C1CmdHolder.Commands.Add(Me.cmdExit)
        Me.C1CmdHolder.Commands.Add(Me.cmdOpenFileForInspection)
        Me.C1CmdHolder.Commands.Add(Me.menuWindow)
        Me.C1CmdHolder.Commands.Add(Me.C1CommandMdiList1)
        Me.C1CmdHolder.Commands.Add(Me.cmdAnalysisRun)
        Me.C1CmdHolder.Commands.Add(Me.cmdSaveRun)
        Me.C1CmdHolder.Commands.Add(Me.cmdOpenDataFile)
        Me.C1CmdHolder.Commands.Add(Me.cmdMorePlots)
        Me.C1CmdHolder.Commands.Add(Me.cmdViewReults)
        Me.C1CmdHolder.Commands.Add(Me.cmdReset)
        Me.C1CmdHolder.Commands.Add(Me.cmdShowLines)
        Me.C1CmdHolder.Commands.Add(Me.cmdViewMaxFreq)
        Me.C1CmdHolder.Commands.Add(Me.cmdClipboard)
        Me.C1CmdHolder.ImageList = Me.ImageList1
        Me.C1CmdHolder.Owner = Me
        '
        'menuFile
        '
        Me.menuFile.CommandLinks.Add(Me.C1CommandLink16)
        Me.menuFile.CommandLinks.Add(Me.C1CommandLink24)
        Me.menuFile.CommandLinks.Add(Me.C1CommandLink25)
        Me.menuFile.CommandLinks.Add(Me.C1CommandLink8)
        Me.menuFile.CommandLinks.Add(Me.C1CommandLink22)
        Me.menuFile.Name = "menuFile"
        Me.menuFile.Text = "File"
        '
        'C1CommandLink16
        '
        Me.C1CommandLink16.Command = Me.cmdNewAnalysis
        '
        'cmdNewAnalysis
        '
        Me.cmdNewAnalysis.ImageIndex = 0
        Me.cmdNewAnalysis.Name = "cmdNewAnalysis"
        Me.cmdNewAnalysis.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.cmdNewAnalysis.Text = "New Analysis"
        '
        'C1CommandLink24
        '
        Me.C1CommandLink24.Command = Me.cmdOpenAnalysis
        '
        'cmdOpenAnalysis
        '
        Me.cmdOpenAnalysis.ImageIndex = 1
        Me.cmdOpenAnalysis.Name = "cmdOpenAnalysis"
        Me.cmdOpenAnalysis.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.cmdOpenAnalysis.Text = "Open Analysis"
        '
        'C1CommandLink25
        '
        Me.C1CommandLink25.Command = Me.cmdSaveAnalysis
        '
        'cmdSaveAnalysis
        '
        Me.cmdSaveAnalysis.Enabled = False
        Me.cmdSaveAnalysis.ImageIndex = 2
        Me.cmdSaveAnalysis.Name = "cmdSaveAnalysis"
        Me.cmdSaveAnalysis.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.cmdSaveAnalysis.Text = "Save Analysis"
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.Command = Me.cmdClipboard
        Me.C1CommandLink8.Delimiter = True
        '
        'cmdClipboard
        '
        Me.cmdClipboard.Name = "cmdClipboard"
        Me.cmdClipboard.Text = "Copy to Clipboard"
        '
        'C1CommandLink22
        '
        Me.C1CommandLink22.Command = Me.cmdExit
        Me.C1CommandLink22.Delimiter = True
        '
        'cmdExit
        '
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Text = "Exit"
        '
        'menuInspection
        '
        Me.menuInspection.CommandLinks.Add(Me.C1CommandLink18)
        Me.menuInspection.CommandLinks.Add(Me.C1CommandLink26)
        Me.menuInspection.CommandLinks.Add(Me.C1CommandLink12)
        Me.menuInspection.Name = "menuInspection"
        Me.menuInspection.Text = "Inspection"
        '
        'C1CommandLink18
        '
        Me.C1CommandLink18.Command = Me.cmdShowLines
        '
        'cmdShowLines
        '
        Me.cmdShowLines.CheckAutoToggle = True
        Me.cmdShowLines.Enabled = False
        Me.cmdShowLines.Name = "cmdShowLines"
        Me.cmdShowLines.Text = "Show Lines"
        '
        'C1CommandLink26
        '
        Me.C1CommandLink26.Command = Me.cmdReset
        Me.C1CommandLink26.Delimiter = True
        Me.C1CommandLink26.Text = "Reset Lightcurve"
        '
        'cmdReset
        '
        Me.cmdReset.Enabled = False
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Text = "Reset"
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.Command = Me.cmdOpenDataFile
        Me.C1CommandLink12.Delimiter = True
        '
        'cmdOpenDataFile
        '
        Me.cmdOpenDataFile.Enabled = False
        Me.cmdOpenDataFile.Name = "cmdOpenDataFile"
        Me.cmdOpenDataFile.Text = "Open Data File"
        '
        'cmdZoomIn
        '
        Me.cmdZoomIn.Enabled = False
        Me.cmdZoomIn.ImageIndex = 14
        Me.cmdZoomIn.Name = "cmdZoomIn"
        Me.cmdZoomIn.Text = "Zoom In"
        '
        'cmdZoomOut
        '
        Me.cmdZoomOut.Enabled = False
        Me.cmdZoomOut.ImageIndex = 15
        Me.cmdZoomOut.Name = "cmdZoomOut"
        Me.cmdZoomOut.Text = "Zoom Out"
        '
        'cmdForward
        '
        Me.cmdForward.Enabled = False
        Me.cmdForward.ImageIndex = 10
        Me.cmdForward.Name = "cmdForward"
        Me.cmdForward.Text = "Forward"
        '
        'cmdBack
        '
        Me.cmdBack.Enabled = False
        Me.cmdBack.ImageIndex = 9
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Text = "Back"
        '
        'menuAnalysis
        '
        Me.menuAnalysis.CommandLinks.Add(Me.C1CommandLink23)
        Me.menuAnalysis.CommandLinks.Add(Me.C1CommandLink14)
        Me.menuAnalysis.CommandLinks.Add(Me.C1CommandLink3)
        Me.menuAnalysis.Name = "menuAnalysis"
        Me.menuAnalysis.Text = "Analysis"
        '
        'C1CommandLink23
        '
        Me.C1CommandLink23.Command = Me.cmdAnalysisRun
        '
        'cmdAnalysisRun
        '
        Me.cmdAnalysisRun.Enabled = False
        Me.cmdAnalysisRun.ImageIndex = 13
        Me.cmdAnalysisRun.Name = "cmdAnalysisRun"
        Me.cmdAnalysisRun.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.cmdAnalysisRun.Text = "New Analysis Run"
        '
        'C1CommandLink14
        '
        Me.C1CommandLink14.Command = Me.cmdViewReults
        Me.C1CommandLink14.Delimiter = True
        Me.C1CommandLink14.Text = "View Results"
        '
        'cmdViewReults
        '
        Me.cmdViewReults.Enabled = False
        Me.cmdViewReults.Name = "cmdViewReults"
        Me.cmdViewReults.Text = "Open Result File"
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.Command = Me.cmdViewMaxFreq
        Me.C1CommandLink3.Text = "View Max Results"
        '
        'cmdViewMaxFreq
        '
        Me.cmdViewMaxFreq.Enabled = False
        Me.cmdViewMaxFreq.Name = "cmdViewMaxFreq"
        Me.cmdViewMaxFreq.Text = "View Max Freqency"
        '
        'menuHelp
        '
        Me.menuHelp.CommandLinks.Add(Me.C1CommandLink21)
        Me.menuHelp.Name = "menuHelp"
        Me.menuHelp.Text = "Help"
        '
        'cmdDocumentation
        '
        Me.cmdDocumentation.ImageIndex = 8
        Me.cmdDocumentation.Name = "cmdDocumentation"
        Me.cmdDocumentation.Text = "Documentation"
        '
        'C1CommandLink21
        '
        Me.C1CommandLink21.Command = Me.cmdAbout
        '
        'cmdAbout
        '
        Me.cmdAbout.Name = "cmdAbout"
        Me.cmdAbout.Text = "About WinRENTETEC"
        '
        'cmdOpenFileForInspection
        '
        Me.cmdOpenFileForInspection.ImageIndex = 11
        Me.cmdOpenFileForInspection.Name = "cmdOpenFileForInspection"
        Me.cmdOpenFileForInspection.Text = "Open Data File"
        '
        'menuWindow
        '
        Me.menuWindow.CommandLinks.Add(Me.C1CommandLink30)
        Me.menuWindow.Name = "menuWindow"
        Me.menuWindow.Text = "Window"
        '
        'C1CommandLink30
        '
        Me.C1CommandLink30.Command = Me.C1CommandMdiList1
        '
        'C1CommandMdiList1
        '
        Me.C1CommandMdiList1.Name = "C1CommandMdiList1"
        '
        'cmdSaveRun
        '
        Me.cmdSaveRun.Enabled = False
        Me.cmdSaveRun.ImageIndex = 2
        Me.cmdSaveRun.Name = "cmdSaveRun"
        Me.cmdSaveRun.Text = "Save Analysis Run"
        '
        'cmdMorePlots
        '
        Me.cmdMorePlots.Enabled = False
        Me.cmdMorePlots.Name = "cmdMorePlots"
        Me.cmdMorePlots.Text = "More Plots"
        Me.cmdMorePlots.ToolTipText = "Show More Plots (Amplitude and Frequency)"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'C1MainMenu1
        '
        Me.C1MainMenu1.CommandHolder = Me.C1CmdHolder
        Me.C1MainMenu1.CommandLinks.Add(Me.C1CommandLink1)
        Me.C1MainMenu1.CommandLinks.Add(Me.C1CommandLink7)
        Me.C1MainMenu1.CommandLinks.Add(Me.C1CommandLink15)
        Me.C1MainMenu1.CommandLinks.Add(Me.C1CommandLink29)
        Me.C1MainMenu1.CommandLinks.Add(Me.C1CommandLink19)
        Me.C1MainMenu1.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.C1MainMenu1.Name = "C1MainMenu1"
        Me.C1MainMenu1.Size = New System.Drawing.Size(840, 22)
        Me.C1MainMenu1.Text = "C1MainMenu1"
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.Command = Me.menuFile
        Me.C1CommandLink1.Text = "File"
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.menuInspection
        '
        'C1CommandLink15
        '
        Me.C1CommandLink15.Command = Me.menuAnalysis
        '
        'C1CommandLink29
        '
        Me.C1CommandLink29.Command = Me.menuWindow
        '
        'C1CommandLink19
        '
        Me.C1CommandLink19.Command = Me.menuHelp
        '
        'C1ToolBar1
        '
        Me.C1ToolBar1.AutoSize = False
        Me.C1ToolBar1.CommandHolder = Me.C1CmdHolder
        Me.C1ToolBar1.CommandLinks.Add(Me.C1CommandLink4)
        Me.C1ToolBar1.CommandLinks.Add(Me.C1CommandLink5)
        Me.C1ToolBar1.CommandLinks.Add(Me.C1CommandLink6)
        Me.C1ToolBar1.CommandLinks.Add(Me.C1CommandLink27)
        Me.C1ToolBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1ToolBar1.Location = New System.Drawing.Point(0, 22)
        Me.C1ToolBar1.Name = "C1ToolBar1"
        Me.C1ToolBar1.Size = New System.Drawing.Size(840, 24)
        Me.C1ToolBar1.Text = "C1ToolBar1"
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.ButtonLook = CType(3, C1.Win.C1Command.ButtonLookFlags)
        Me.C1CommandLink4.Command = Me.cmdNewAnalysis
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.ButtonLook = CType(3, C1.Win.C1Command.ButtonLookFlags)
        Me.C1CommandLink5.Command = Me.cmdOpenAnalysis
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.ButtonLook = CType(3, C1.Win.C1Command.ButtonLookFlags)
        Me.C1CommandLink6.Command = Me.cmdSaveAnalysis
        '
        'C1CommandLink27
        '
        Me.C1CommandLink27.ButtonLook = CType(3, C1.Win.C1Command.ButtonLookFlags)
        Me.C1CommandLink27.Command = Me.cmdAnalysisRun
        Me.C1CommandLink27.Delimiter = True
        '
        'SB
        '
        Me.SB.Location = New System.Drawing.Point(0, 512)
        Me.SB.Name = "SB"
        Me.SB.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlChartValue, Me.pnlPoint})
        Me.SB.ShowPanels = True
        Me.SB.Size = New System.Drawing.Size(840, 22)
        Me.SB.TabIndex = 3
        '
        'pnlChartValue
        '
        Me.pnlChartValue.Width = 450
        '
        'pnlPoint
        '
        Me.pnlPoint.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlPoint.Width = 374
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(840, 534)
        Me.Controls.Add(Me.SB)
        Me.Controls.Add(Me.C1ToolBar1)
        Me.Controls.Add(Me.C1MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "frmMain"
        Me.Text = "WinRENTETEC"
        CType(Me.C1CmdHolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlChartValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
