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
    Friend WithEvents lbToJD As System.Windows.Forms.Label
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
#End Region
End Class
