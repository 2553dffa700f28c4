' Shows a light curve of observations and the results of a time–frequency analysis, all held in
' the AnalysisContainer that must be assigned through Analysis before the form loads. Load draws
' the light curve, styles the chart labels and fills the statistics labels. It then lists the kept
' results from ResultHistory and draws CurrentResults through ShowResults. ShowResults turns the
' flat RENTETEC values into a grid for the 3D chart and plots the frequency, period and amplitude
' series against MaxTimes. Keep, Rename and Delete edit the history list and ResultHistory
' together, and set mIgnoreListIndexChanged around each list edit so the selection handler does
' not reload a result halfway through. Mouse handlers turn pixel positions into data values for
' the status panel of the MDI parent frmMain, and a timer recomputes statistics whenever the
' visible JD range changes.
Option Strict Off
Option Explicit On 
Imports C1.Win.C1Chart
Imports System.ComponentModel
Imports System.Drawing.Printing
''' <summary>
''' Every handler reads mAnalysis without a null check, so Analysis must be set before Show; if it
''' is Nothing, Load fails inside its Try and the error goes to Util.ShowError.
''' </summary>
Public Class frmAnalysis2
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Members"

    ''' <summary>
    ''' The one analysis that every handler works on, with its Observations, CurrentResults,
    ''' ResultHistory and Name.
    ''' </summary>
    Private mAnalysis As AnalysisContainer

    ''' <summary>
    ''' A grid of (TimeSteps + 1) by (FreqSteps + 1) values that ShowResults rebuilds from
    ''' CurrentResults.RENTETEC; it feeds the 3D chart and is handed to frmFullScreen.
    ''' </summary>
    Private mRENTETEC As Double(,)
    ''' <summary>
    ''' While True, lbHistory_SelectedIndexChanged does nothing, so changes to the list made in code
    ''' do not copy a history entry into CurrentResults and redraw every chart.
    ''' </summary>
    Private mIgnoreListIndexChanged As Boolean
    ''' <summary>
    ''' Backing value for ShowLines; ShowLightcurve assigns it back to itself so the choice survives
    ''' a redraw.
    ''' </summary>
    Private mIsShowingLines As Boolean

#Region " PROPERTIES "

    Public Property Analysis() As AnalysisContainer
        Get
            Return mAnalysis
        End Get
        Set(ByVal Value As AnalysisContainer)
            mAnalysis = Value
        End Set
    End Property

    ''' <summary>
    ''' Current left edge of the light curve's x-axis, which moves when the user zooms or pans the
    ''' chart.
    ''' </summary>
    Public ReadOnly Property JDStart() As Double
        Get
            Return chartObs.ChartArea.AxisX.Min
        End Get
    End Property
    ''' <summary>
    ''' Current right edge of the light curve's x-axis; it moves together with JDStart.
    ''' </summary>
    Public ReadOnly Property JDEnd() As Double
        Get
            Return chartObs.ChartArea.AxisX.Max
        End Get
    End Property
    ''' <summary>
    ''' The setter restyles series 0 of chartObs: a solid line with no symbols, or unjoined box
    ''' symbols of size 1. Series 0 must already exist, or Item(0) throws.
    ''' </summary>
    Public Property ShowLines() As Boolean
        Get
            Return mIsShowingLines
        End Get
        Set(ByVal Value As Boolean)

            mIsShowingLines = Value

            If mIsShowingLines Then
                chartObs.ChartGroups.Group0.ChartData.SeriesList.Item(0).LineStyle.Pattern = LinePatternEnum.Solid
                chartObs.ChartGroups.Group0.ChartData.SeriesList.Item(0).SymbolStyle.Shape = SymbolShapeEnum.None
            Else
                chartObs.ChartGroups.Group0.ChartData.SeriesList.Item(0).LineStyle.Pattern = LinePatternEnum.None
                chartObs.ChartGroups.Group0.ChartData.SeriesList.Item(0).SymbolStyle.Shape = SymbolShapeEnum.Box
                chartObs.ChartGroups.Group0.ChartData.SeriesList.Item(0).SymbolStyle.Size = 1
            End If

        End Set
    End Property
#End Region

#End Region

    ''' <summary>
    ''' The order of steps matters: the light curve is drawn first, the result charts are emptied,
    ''' and the history list is filled with selection events suppressed before the current results
    ''' are drawn once.
    ''' </summary>
    Private Sub frmAnalysis2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' The light curve is drawn first so chartObs has its series before anything else reads
            ' the chart.
            ShowLightcurve()

            ' The result charts start empty; ShowResults below fills them only when current
            ' results exist.
            chartFreq.ChartGroups(0).ChartData.SeriesList.Clear()
            chartAmplitude.ChartGroups(0).ChartData.SeriesList.Clear()
            chartPeriod.ChartGroups(0).ChartData.SeriesList.Clear()

            ' The 3D chart takes a data set instead of a series list, so clearing it means setting
            ' Set to Nothing.
            chartRENTETEC.ChartGroups(0).ChartData.Set = Nothing

            chartAmplitude.ChartGroups(0).ChartData.SeriesList.Clear()

            ' Labels added later through ShowLabel use these defaults: a solid 1-pixel border on
            ' the Info system colour. Setting the variable to Nothing below only drops the local
            ' reference.
            Dim sLabelstyle As C1.Win.C1Chart.Style = chartFreq.ChartLabels.DefaultLabelStyle
            With sLabelstyle.Border
                .BorderStyle = C1.Win.C1Chart.BorderStyleEnum.Solid
                .Thickness = 1
            End With
            sLabelstyle.BackColor = System.Drawing.Color.FromKnownColor(Drawing.KnownColor.Info)

            sLabelstyle = Nothing

            Dim sLabelstyleAmp As C1.Win.C1Chart.Style = chartAmplitude.ChartLabels.DefaultLabelStyle
            With sLabelstyleAmp.Border
                .BorderStyle = C1.Win.C1Chart.BorderStyleEnum.Solid
                .Thickness = 1
            End With
            sLabelstyleAmp.BackColor = System.Drawing.Color.FromKnownColor(Drawing.KnownColor.Info)

            sLabelstyleAmp = Nothing

            Dim sLabelstylePer As C1.Win.C1Chart.Style = chartPeriod.ChartLabels.DefaultLabelStyle
            With sLabelstylePer.Border
                .BorderStyle = C1.Win.C1Chart.BorderStyleEnum.Solid
                .Thickness = 1
            End With
            sLabelstylePer.BackColor = System.Drawing.Color.FromKnownColor(Drawing.KnownColor.Info)

            sLabelstylePer = Nothing

            ' The 3D chart uses the C1Chart3D Style and BorderStyleEnum types, not the 2D ones
            ' used above.
            Dim sLabelstyleRENTETEC As C1.Win.C1Chart3D.Style = chartRENTETEC.ChartLabels.DefaultStyle
            With sLabelstyleRENTETEC.Border
                .BorderStyle = C1.Win.C1Chart3D.BorderStyleEnum.Solid
                .Thickness = 1
            End With
            sLabelstyleRENTETEC.BackColor = System.Drawing.Color.FromKnownColor(Drawing.KnownColor.Info)

            sLabelstyleRENTETEC = Nothing

            ' These statistics cover the whole observation set; tmrStat later replaces them with
            ' statistics for the visible JD range.
            With mAnalysis.Observations
                lblNbrOfDataPoints.Text = .NbrOfDataPoints
                lblFromJD.Text = Format(.FromJD, "#0.0000")
                lblToJD.Text = Format(.ToJD, "#0.0000")
                lblAverage.Text = Format(.Mean, "#0.0000")
                lblStd.Text = Format(.Std, "#0.0000")
                lblTimeBetweenObs.Text = Format(.AvgTimeBetweenObs, "#0.0000")
            End With

            ' Selection events are suppressed from here on, so assigning SelectedIndex and
            ' SelectedItem below does not load a history copy; ShowResults is called directly
            ' instead.
            mIgnoreListIndexChanged = True
            Dim sKey As String
            For Each sKey In mAnalysis.ResultHistory.Keys
                lbHistory.Items.Add(sKey)
            Next
            ' The first kept result is selected by default; an empty history leaves nothing
            ' selected.
            If lbHistory.Items.Count > 0 Then
                lbHistory.SelectedIndex = 0
            End If

            ' When current results exist, the list shows their name and they are drawn as they
            ' are, not replaced by a copy from the history.
            If Not mAnalysis.CurrentResults Is Nothing Then
                lbHistory.SelectedItem = mAnalysis.CurrentResults.Name
                ShowResults()
            End If

            ' From here on, user selections in the list load the chosen result again.
            mIgnoreListIndexChanged = False

        Catch ex As Exception
            Util.ShowError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the light curve from scratch: SetUpLightcurve resets the chart, then one series of
    ''' Observations.Times against Observations.Data is added. Double-click and a change of bin
    ''' width also call it, so it undoes any zoom or pan.
    ''' </summary>
    Public Sub ShowLightcurve()
        Try
            SetUpLightcurve()
            With mAnalysis.Observations
                PrepareC1Chart(chartObs)
                ' The series is created as black boxes with no line; the ShowLines line below then
                ' applies the user's choice.
                chartObs.ChartGroups(0).ChartData.SeriesList.Add(CreateC1ChartSeries(.Times, .Data, "", System.Drawing.Color.Black, SymbolShapeEnum.Box, LinePatternEnum.None))
                chartObs.Header.Text = "Light Curve"
                ' The analysis name is appended only when it is not empty; otherwise the header
                ' stays "Light Curve".
                If mAnalysis.Name.Length > 0 Then chartObs.Header.Text = "Light Curve for " & mAnalysis.Name


            End With
            ' Assigning the property to itself runs its setter, so the new series gets the current
            ' line or symbol style.
            ShowLines = ShowLines
        Catch ex As Exception
            ShowError(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Draws mAnalysis.CurrentResults on every results chart and label, then switches to the
    ''' results tab. CurrentResults must not be Nothing; if it is, the With block throws and the
    ''' error is shown.
    ''' </summary>
    Public Sub ShowResults()
        Try
            With mAnalysis.CurrentResults
                mRENTETEC = Nothing
                ' ReDim makes both bounds inclusive: TimeSteps = 10 and FreqSteps = 4 give 11 by
                ' 5, or 55 cells. Without Preserve it always allocates a new array.
                ReDim mRENTETEC(.TimeSteps, .FreqSteps)

                Dim i As Long
                Dim j As Long
                ' Both loops include their upper bounds, matching the inclusive ReDim above.
                For i = 0 To .TimeSteps
                    For j = 0 To .FreqSteps
                        ' RENTETEC is a flat array holding FreqSteps + 1 values per time step, so i *
                        ' FreqSteps + j + i equals i * (FreqSteps + 1) + j. For example, with
                        ' FreqSteps = 4, i = 2 and j = 3 read index 13, which is 2 * 5 + 3. RENTETEC
                        ' must therefore hold at least (TimeSteps + 1) * (FreqSteps + 1) values.
                        mRENTETEC(i, j) = .RENTETEC(i * .FreqSteps + j + i)
                    Next
                Next

                Dim c3DD As C1.Win.C1Chart3D.Chart3DDataSetGrid
                ' The grid starts at LowTime and LowFreq and steps by TimeStep and FreqStep, so it
                ' must keep the same time-first order as mRENTETEC.
                c3DD = New C1.Win.C1Chart3D.Chart3DDataSetGrid(.LowTime, .LowFreq, .TimeStep, .FreqStep, mRENTETEC)
                ' Assigning a new data set replaces the grid shown before it.
                chartRENTETEC.ChartGroups(0).ChartData.Set = c3DD


                ' Each 2D chart is prepared the same way as the light curve and then gets one
                ' series. Its solid pattern joins the points into a curve over MaxTimes.
                PrepareC1Chart(chartFreq)
                chartFreq.ChartGroups(0).ChartData.SeriesList.Add(CreateC1ChartSeries(.MaxTimes, .MaxFreq, "", System.Drawing.Color.Black, SymbolShapeEnum.Box, LinePatternEnum.Solid))

                PrepareC1Chart(chartPeriod)
                chartPeriod.ChartGroups(0).ChartData.SeriesList.Add(CreateC1ChartSeries(.MaxTimes, .MaxPeriod, "", System.Drawing.Color.Black, SymbolShapeEnum.Box, LinePatternEnum.Solid))

                PrepareC1Chart(chartAmplitude)
                chartAmplitude.ChartGroups(0).ChartData.SeriesList.Add(CreateC1ChartSeries(.MaxTimes, .MaxAmp, "", System.Drawing.Color.Black, SymbolShapeEnum.Box, LinePatternEnum.Solid))

                ' Times show four decimals, but frequencies show seven, because they are small. A
                ' LowFreq of 0.0012345 shows in full, where four decimals would round it to
                ' 0.0012.
                lblLowTime.Text = Format(.LowTime, "#0.0000")
                lblHighTime.Text = Format(.HighTime, "#0.0000")
                lblTimeStep.Text = Format(.TimeStep, "#0.0000")
                lblLowFreq.Text = Format(.LowFreq, "#0.0000000")
                lblHighFreq.Text = Format(.HighFreq, "#0.0000000")
                lblFreqStep.Text = Format(.FreqStep, "#0.0000000")
                lblConstant.Text = Format(.Constant, "#0.0000")
                lblBinWidth.Text = Format(.BinWidth, "#0.0000")
            End With
            ' With an empty name, the headers keep whatever text they had before.
            If mAnalysis.Name.Length > 0 Then
                chartAmplitude.Header.Text = "Amplitude vs. JD for max RENTETEC  for " & mAnalysis.Name
                chartRENTETEC.Header.Text = "Weighted Wavelet Z-Transform for " & mAnalysis.Name
                chartFreq.Header.Text = "Frequency vs. JD for max RENTETEC for " & mAnalysis.Name
                chartPeriod.Header.Text = "Period vs. JD for max RENTETEC for " & mAnalysis.Name
            End If


            ' Moves the outer tab control to its second page, so the results are in view after a
            ' load or a selection.
            tab.SelectedIndex = 1
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub


    Private Sub cmdUseLines_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdUseLines.Click
        ' The command's checked state becomes the line style of the light curve.
        ShowLines = cmdUseLines.Checked
    End Sub

    ''' <summary>
    ''' The full-screen dialog gets the whole analysis and the current grid. ShowDialog blocks until
    ''' it closes, and a form shown with ShowDialog is not disposed when it closes, hence the
    ''' Dispose call.
    ''' </summary>
    Private Sub btnFullScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFullScreen.Click
        Dim f As New frmFullScreen
        f.Analysis = Analysis
        f.RENTETECData = mRENTETEC
        f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Stores the current results under a name and comment the user types, and adds that name to
    ''' the list. Nothing happens when there are no current results, the dialog is cancelled or the
    ''' name is empty.
    ''' </summary>
    Private Sub btnKeep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeep.Click
        Try
            If Not mAnalysis.CurrentResults Is Nothing Then
                Dim fInfo As New frmResultInfo

                If fInfo.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If fInfo.ResultName.Length > 0 Then
                        ' Name and Comment are set on CurrentResults before the copy is taken, so
                        ' the stored entry carries them too.
                        mAnalysis.CurrentResults.Name = fInfo.ResultName
                        mAnalysis.CurrentResults.Comment = fInfo.Comment
                        Dim resCopy As Results = CType(ObjectCopy(mAnalysis.CurrentResults), Results)
                        ' The history entry is added before the list item, so if Add throws, the
                        ' list stays unchanged and the error is shown.
                        mAnalysis.ResultHistory.Add(resCopy.Name, resCopy)
                        Dim i As Integer
                        ' Items.Add returns the new item's index. That index is then selected with
                        ' events suppressed, because the result is already on screen.
                        i = lbHistory.Items.Add(resCopy.Name)
                        mIgnoreListIndexChanged = True
                        lbHistory.SelectedIndex = i
                        mIgnoreListIndexChanged = False
                    End If
                End If
                ' The dialog is closed on every path that opened it, whether or not anything was
                ' kept.
                fInfo.Close()
                fInfo = Nothing
            End If
        Catch ex As Exception
            Util.ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Renames the current results in place: the list item at the selected position is replaced and
    ''' the history entry is stored again under the new key. The dialog opens filled with the
    ''' current name and comment.
    ''' </summary>
    Private Sub btnRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRename.Click
        Try
            If Not mAnalysis.CurrentResults Is Nothing Then
                Dim fInfo As New frmResultInfo
                fInfo.ResultName = mAnalysis.CurrentResults.Name
                fInfo.Comment = mAnalysis.CurrentResults.Comment

                If fInfo.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If fInfo.ResultName.Length > 0 Then
                        ' A name that another kept result has is refused before the list or the
                        ' history changes, as Keep refuses it.
                        If fInfo.ResultName <> mAnalysis.CurrentResults.Name And mAnalysis.ResultHistory.ContainsKey(fInfo.ResultName) Then Throw New ArgumentException("A result named " & fInfo.ResultName & " is kept already.")
                        mIgnoreListIndexChanged = True
                        Dim i As Integer
                        ' The selected position is taken to be where the current results are in
                        ' the list. With no selection it is -1, RemoveAt throws
                        ' ArgumentOutOfRangeException, and the error is shown.
                        i = lbHistory.SelectedIndex
                        ' Removing and reinserting at the same index keeps the order of the list,
                        ' and the item is reselected while events are suppressed.
                        lbHistory.Items.RemoveAt(i)
                        lbHistory.Items.Insert(i, fInfo.ResultName)
                        lbHistory.SelectedIndex = i

                        ' A key cannot change in place, so the entry is removed under its old name
                        ' and added under the new one. The object stored here is CurrentResults
                        ' itself, while Keep stores an ObjectCopy.
                        mAnalysis.ResultHistory.Remove(mAnalysis.CurrentResults.Name)
                        mAnalysis.CurrentResults.Name = fInfo.ResultName
                        mAnalysis.CurrentResults.Comment = fInfo.Comment
                        mAnalysis.ResultHistory.Add(mAnalysis.CurrentResults.Name, mAnalysis.CurrentResults)
                        mIgnoreListIndexChanged = False

                    End If
                End If
                fInfo.Close()
                fInfo = Nothing
            End If
        Catch ex As Exception
            Util.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the selected history entry into CurrentResults through ObjectCopy and redraws every
    ''' result chart. The Finally block restores the cursor even when the event is suppressed or the
    ''' load fails.
    ''' </summary>
    Private Sub lbHistory_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbHistory.SelectedIndexChanged
        Try
            If Not mIgnoreListIndexChanged Then
                If lbHistory.Items.Count > 0 Then
                    Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    mAnalysis.CurrentResults = Nothing
                    ' The list items are the history keys, so the selected item is used directly
                    ' as the key.
                    mAnalysis.CurrentResults = CType(ObjectCopy(mAnalysis.ResultHistory.Item(lbHistory.SelectedItem)), Results)
                    ShowResults()
                End If
            End If
        Catch ex As Exception
            Util.ShowError(ex)
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Removes the selected result from both the history and the list. If any remain, the first one
    ''' is selected and loaded; if none do, the result charts and CurrentResults are cleared.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If lbHistory.Items.Count > 0 Then
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                mIgnoreListIndexChanged = True
                ' The history entry goes first, looked up by the selected name, and then the list
                ' item at the selected index is removed.
                mAnalysis.ResultHistory.Remove(CStr(lbHistory.SelectedItem))
                lbHistory.Items.RemoveAt(lbHistory.SelectedIndex)
                ' The flag is cleared before SelectedIndex is set below, so that assignment loads
                ' and draws the newly selected result.
                mIgnoreListIndexChanged = False
                If lbHistory.Items.Count > 0 Then
                    lbHistory.SelectedIndex = 0
                Else
                    chartFreq.ChartGroups(0).ChartData.SeriesList.Clear()
                    chartPeriod.ChartGroups(0).ChartData.SeriesList.Clear()
                    chartRENTETEC.ChartGroups(0).ChartData.Set = Nothing
                    chartAmplitude.ChartGroups(0).ChartData.SeriesList.Clear()

                    mAnalysis.CurrentResults = Nothing
                    ' The history is emptied as well once the list has no items left.
                    mAnalysis.ResultHistory.Clear()

                End If
            End If
        Catch ex As Exception
            Util.ShowError(ex)
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' A double-click rebuilds the chart with its default axes, which undoes zooming, moving and
    ''' scaling; tmrStat then picks up the new range.
    ''' </summary>
    Private Sub chartObs_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartObs.DoubleClick
        ShowLightcurve()
    End Sub
    ''' <summary>
    ''' Reset brings chartObs back to its defaults before the styling below, so no earlier zoom or
    ''' series survives.
    ''' </summary>
    Private Sub SetUpLightcurve()
        With chartObs
            .Reset()
            .Header.Text = "Light Curve"

            .ChartArea.PlotArea.BackColor = Color.FromArgb(250, 250, 250)
            .ChartArea.AxisX.GridMajor.Color = Color.FromArgb(230, 230, 230)
            .ChartArea.AxisX.GridMajor.Pattern = LinePatternEnum.Solid
            .ChartArea.AxisX.GridMajor.Visible = True
            .ChartArea.AxisX.GridMinor.Color = Color.FromArgb(240, 240, 240)
            .ChartArea.AxisX.GridMinor.Pattern = LinePatternEnum.Solid
            .ChartArea.AxisX.GridMinor.Visible = True
            .ChartArea.AxisX.Thickness = 1
            .ChartArea.AxisX.Font = New Font("Microsoft Sans Serif", 7)


            .ChartArea.AxisY.GridMajor.Color = Color.FromArgb(230, 230, 230)
            .ChartArea.AxisY.GridMajor.Pattern = LinePatternEnum.Solid
            .ChartArea.AxisY.GridMajor.Visible = True
            .ChartArea.AxisY.GridMinor.Color = Color.FromArgb(240, 240, 240)
            .ChartArea.AxisY.GridMinor.Pattern = LinePatternEnum.Solid
            .ChartArea.AxisY.GridMinor.Visible = True
            .ChartArea.AxisY.Thickness = 1
            ' The y-axis is reversed so smaller values are drawn higher, the usual way to draw
            ' magnitudes.
            .ChartArea.AxisY.Reversed = True
            .ChartArea.AxisY.Font = New Font("Microsoft Sans Serif", 7)

            .Header.Style.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)

            chartObs.BackColor = Color.White
            .Style.BackColor = System.Drawing.Color.White
        End With

        ' The same default label style as the other charts, set here because Reset above clears
        ' it. General alignment is used for the tab-aligned JD and Mag text.
        Dim sLabelstyle As C1.Win.C1Chart.Style = chartObs.ChartLabels.DefaultLabelStyle
        With sLabelstyle.Border
            .BorderStyle = C1.Win.C1Chart.BorderStyleEnum.Solid
            .Thickness = 1
        End With
        sLabelstyle.BackColor = System.Drawing.Color.FromKnownColor(Drawing.KnownColor.Info)
        sLabelstyle.HorizontalAlignment = AlignHorzEnum.General

    End Sub

    ''' <summary>
    ''' Shows the JD and magnitude under the cursor in the parent's status panel. Any error is
    ''' swallowed, for example when the form has no MDI parent and parent is Nothing.
    ''' </summary>
    Private Sub chartObs_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartObs.MouseMove
        Try
            Dim parent As frmMain = CType(Me.MdiParent, frmMain)

            Dim dX As Double, dY As Double
            ' Pixel coordinates of the mouse are turned into axis values of chart group 0.
            chartObs.ChartGroups.Group0.CoordToDataCoord(e.X, e.Y, dX, dY)

            parent.pnlChartValue.Text = "JD = " & Format(dX, "#0.0000") & ", Mag = " & Format(dY, "#0.000")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same as chartObs_MouseMove, with the y value shown as Period.
    ''' </summary>
    Private Sub chartPeriod_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartPeriod.MouseMove
        Try
            Dim parent As frmMain = CType(Me.MdiParent, frmMain)

            Dim dX As Double, dY As Double
            chartPeriod.ChartGroups.Group0.CoordToDataCoord(e.X, e.Y, dX, dY)

            parent.pnlChartValue.Text = "JD = " & Format(dX, "#0.0000") & ", Period = " & Format(dY, "#0.000")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same as chartObs_MouseMove, with the y value shown as Freq.
    ''' </summary>
    Private Sub chartFreq_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartFreq.MouseMove
        Try
            Dim parent As frmMain = CType(Me.MdiParent, frmMain)

            Dim dX As Double, dY As Double
            chartFreq.ChartGroups.Group0.CoordToDataCoord(e.X, e.Y, dX, dY)

            parent.pnlChartValue.Text = "JD = " & Format(dX, "#0.0000") & ", Freq = " & Format(dY, "#0.000")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same as chartObs_MouseMove, with the y value shown as Amp.
    ''' </summary>
    Private Sub chartAmplitude_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartAmplitude.MouseMove
        Try
            Dim parent As frmMain = CType(Me.MdiParent, frmMain)

            Dim dX As Double, dY As Double
            chartAmplitude.ChartGroups.Group0.CoordToDataCoord(e.X, e.Y, dX, dY)

            parent.pnlChartValue.Text = "JD = " & Format(dX, "#0.0000") & ", Amp = " & Format(dY, "#0.000")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Labels the clicked point with its JD and magnitude. The point index is used to read
    ''' Observations.Times and Data because the chart's only series was built from those arrays in
    ''' the same order.
    ''' </summary>
    Private Sub chartObs_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartObs.MouseUp
        ' The last labelled index is kept between clicks, so clicking the same point twice clears
        ' its label. If point 5 is clicked, it is labelled and m_lastPoint becomes 5. A second
        ' click on 5 clears the labels and adds none, and it stays unlabelled until another point
        ' is clicked.
        Static m_lastPoint As Integer = -1
        Try
            Dim nDistance As Integer, nPointIndex As Integer, nSeriesIndex As Integer
            chartObs.ChartGroups.Group0.CoordToDataIndex(e.X, e.Y, CoordinateFocusEnum.YCoord, nSeriesIndex, nPointIndex, nDistance)
            chartObs.ChartLabels.LabelsCollection.Clear()

            ' An index of -1 means no point was found; the labels are already cleared, so the
            ' chart is left without any.
            If nPointIndex > -1 Then
                Dim dJD As Double = mAnalysis.Observations.Times(nPointIndex)
                Dim dMag As Double = mAnalysis.Observations.Data(nPointIndex)

                If m_lastPoint <> nPointIndex Then
                    Dim msg As String = "JD = " & vbTab & vbTab & Format(dJD, "#0.0000") & vbCrLf & _
                                        "Mag = " & vbTab & Format(dMag, "#0.000")

                    ShowLabel(chartObs, msg, nPointIndex)
                    m_lastPoint = nPointIndex

                End If
            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Works like chartObs_MouseUp, but reads MaxTimes and MaxAmp from CurrentResults, the arrays
    ''' ShowResults plotted. Each chart keeps its own m_lastPoint.
    ''' </summary>
    Private Sub chartAmplitude_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartAmplitude.MouseUp
        Static m_lastPoint As Integer = -1
        Try
            Dim nDistance As Integer, nPointIndex As Integer, nSeriesIndex As Integer
            chartAmplitude.ChartGroups.Group0.CoordToDataIndex(e.X, e.Y, CoordinateFocusEnum.YCoord, nSeriesIndex, nPointIndex, nDistance)

            chartAmplitude.ChartLabels.LabelsCollection.Clear()

            If nPointIndex > -1 Then
                Dim dJD As Double = mAnalysis.CurrentResults.MaxTimes(nPointIndex)
                Dim dAmp As Double = mAnalysis.CurrentResults.MaxAmp(nPointIndex)

                If m_lastPoint <> nPointIndex Then
                    Dim msg As String = "JD = " & Format(dJD, "#0.0000") & vbCrLf & _
                                        "Ampl = " & Format(dAmp, "#0.000")

                    ShowLabel(chartAmplitude, msg, nPointIndex)
                    m_lastPoint = nPointIndex

                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Works like chartObs_MouseUp, reading MaxTimes and MaxFreq and adding the matching period.
    ''' </summary>
    Private Sub chartFreq_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartFreq.MouseUp
        Static m_lastPoint As Integer = -1
        Try
            Dim nDistance As Integer, nPointIndex As Integer, nSeriesIndex As Integer
            chartFreq.ChartGroups.Group0.CoordToDataIndex(e.X, e.Y, CoordinateFocusEnum.YCoord, nSeriesIndex, nPointIndex, nDistance)

            chartFreq.ChartLabels.LabelsCollection.Clear()

            If nPointIndex > -1 Then
                Dim dJD As Double = mAnalysis.CurrentResults.MaxTimes(nPointIndex)
                Dim dFreq As Double = mAnalysis.CurrentResults.MaxFreq(nPointIndex)


                If m_lastPoint <> nPointIndex Then
                    Dim msg As String = "JD = " & Format(dJD, "#0.0000") & vbCrLf & _
                                        "Freq = " & Format(dFreq, "#0.0000")

                    ' The period line appears only for positive frequencies, which avoids dividing
                    ' by zero. A frequency of 0.0025 gives "Per = 400.0000".
                    If dFreq > 0 Then
                        msg = msg & vbCrLf & "Per = " & Format(1 / dFreq, "#0.0000")
                    End If

                    ShowLabel(chartFreq, msg, nPointIndex)
                    m_lastPoint = nPointIndex

                End If
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Works like chartFreq_MouseUp with the roles swapped: it reads MaxPeriod and derives the
    ''' frequency from it.
    ''' </summary>
    Private Sub chartPeriod_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartPeriod.MouseUp
        Static m_lastPoint As Integer = -1
        Try
            Dim nDistance As Integer, nPointIndex As Integer, nSeriesIndex As Integer
            chartPeriod.ChartGroups.Group0.CoordToDataIndex(e.X, e.Y, CoordinateFocusEnum.YCoord, nSeriesIndex, nPointIndex, nDistance)
            chartPeriod.ChartLabels.LabelsCollection.Clear()

            If nPointIndex > -1 Then
                Dim dJD As Double = mAnalysis.CurrentResults.MaxTimes(nPointIndex)
                Dim dPer As Double = mAnalysis.CurrentResults.MaxPeriod(nPointIndex)


                If m_lastPoint <> nPointIndex Then
                    Dim msg As String = "JD = " & Format(dJD, "#0.0000") & vbCrLf & _
                                        "Per = " & Format(dPer, "#0.000")

                    ' The frequency line appears only for positive periods. A period of 400 gives
                    ' "Freq = 0.002500", with six decimals so small frequencies stay visible.
                    If dPer > 0 Then
                        msg = msg & vbCrLf & "Freq = " & Format(1 / dPer, "#0.000000")
                    End If
                    ShowLabel(chartPeriod, msg, nPointIndex)
                    m_lastPoint = nPointIndex

                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds a label attached to a point index of series 0 in group 0, so it follows the point when
    ''' the chart zooms. It sits 20 pixels east of the point, joined to it by a connector line. The
    ''' chart argument is never reassigned.
    ''' </summary>
    Private Sub ShowLabel(ByRef chart As C1.Win.C1Chart.C1Chart, ByVal text As String, ByVal point As Integer)
        Dim oLabel As C1.Win.C1Chart.Label = chart.ChartLabels.LabelsCollection.AddNewLabel()
        With oLabel
            .Text = text
            .AttachMethod = AttachMethodEnum.DataIndex
            .AttachMethodData.GroupIndex = 0
            .AttachMethodData.SeriesIndex = 0
            .AttachMethodData.PointIndex = point

            .Connected = True
            .Offset = 20
            .Compass = LabelCompassEnum.East
            .Visible = True
        End With

    End Sub

    ''' <summary>
    ''' Labels the clicked grid cell with its JD, frequency, period and RENTETEC value. It toggles
    ''' on the row and column pair the same way the 2D handlers toggle on a point index.
    ''' </summary>
    Private Sub chartRENTETEC_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartRENTETEC.MouseUp
        Static m_lastRow As Integer = -1
        Static m_lastCol As Integer = -1

        Try
            Dim row As Integer, col As Integer, x As Double, y As Double, period As Double, amp As Double

            ' This returns x as JD, y as frequency and amp as the RENTETEC value under the cursor.
            chartRENTETEC.ChartGroups(0).ChartData.CoordToDataCoord(e.X, e.Y, x, y, amp)


            ' The grid cell under the cursor comes back as a column and a row, which attach the
            ' label below.
            chartRENTETEC.ChartGroups(0).ChartData.CoordToDataIndex(e.X, e.Y, col, row)
            chartRENTETEC.ChartLabels.LabelsCollection.Clear()

            ' For a frequency of zero or less, the period stays 0 and the label shows 0.0000.
            If y > 0 Then
                period = 1 / y
            End If

            ' A new label appears only when the row or the column differs from the last
            ' labelled cell, and both are zero or more.
            If (m_lastRow <> row Or m_lastCol <> col) And row > -1 And col > -1 Then

                Dim oLabel As C1.Win.C1Chart3D.Chart3DLabel = chartRENTETEC.ChartLabels.AddNewLabel()

                With oLabel
                    .Text = "JD = " & Format(x, "#0.0000") & vbCrLf & _
                            "Freq = " & Format(y, "#0.0000") & vbCrLf & _
                            "Period = " & Format(period, "#0.0000") & vbCrLf & _
                            "RENTETEC = " & Format(amp, "#0.0000")

                    .AttachMethod = C1.Win.C1Chart3D.AttachMethodEnum.DataIndex
                    .AttachMethodData.SeriesIndex = 0
                    .AttachMethodData.Row = row
                    .AttachMethodData.Column = col


                    .Connected = True
                    .LabelCompass = C1.Win.C1Chart3D.LabelCompassEnum.East
                    .Style.HorizontalAlignment = C1.Win.C1Chart3D.AlignHorzEnum.Far
                    .Offset = 20
                    .Compass = C1.Win.C1ChartBase.CompassEnum.East
                    .Visible = True

                End With

                m_lastRow = row
                m_lastCol = col

            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows the same four values as the click label in the status panel. Errors are swallowed, as
    ''' in the other MouseMove handlers.
    ''' </summary>
    Private Sub chartRENTETEC_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartRENTETEC.MouseMove
        Try
            Dim parent As frmMain = CType(Me.MdiParent, frmMain)

            Dim x As Double, y As Double, period As Double, amp As Double

            chartRENTETEC.ChartGroups(0).ChartData.CoordToDataCoord(e.X, e.Y, x, y, amp)

            If y > 0 Then
                period = 1 / y
            End If

            parent.pnlChartValue.Text = "JD = " & Format(x, "#0.0000") & " Freq = " & Format(y, "#0.0000") & " Period = " & Format(period, "#0.0000") & " RENTETEC = " & Format(amp, "#0.0000")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Saves an image of the chart on the visible page. The outer tab's inspection page is checked
    ''' first, then the inner analysis tab's pages. If no listed page matches, nothing is saved.
    ''' </summary>
    Public Sub CopyToClipboard()
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try
            If tab.SelectedTab Is tpInspection Then
                chartObs.SaveImage(System.Drawing.Imaging.ImageFormat.Bmp)
            ElseIf tabAnalysis.SelectedTab Is tpContour Then
                chartRENTETEC.SaveImage(System.Drawing.Imaging.ImageFormat.Bmp)
            ElseIf tabAnalysis.SelectedTab Is tpFreq Then
                chartFreq.SaveImage(System.Drawing.Imaging.ImageFormat.Bmp)
            ElseIf tabAnalysis.SelectedTab Is tpPer Then
                chartPeriod.SaveImage(System.Drawing.Imaging.ImageFormat.Bmp)
            ElseIf tabAnalysis.SelectedTab Is tpAmp Then
                chartAmplitude.SaveImage(System.Drawing.Imaging.ImageFormat.Bmp)
            End If
        Catch ex As Exception
            ShowError(ex)
        End Try

        ' The cursor is restored after the Try block, so it returns to the default even when an
        ' error was shown.
        Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Recomputes the averaged observations with the typed bin width and redraws the light curve. A
    ''' text that ToDbl cannot use fails inside the Try and is shown as an error.
    ''' </summary>
    Private Sub txtBinWidth_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBinWidth.Leave
        Try
            mAnalysis.Observations.CreateAverage(ToDbl(txtBinWidth.Text))
            ShowLightcurve()
        Catch ex As Exception
            Util.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Polls the visible JD range and the bin width, and recomputes statistics only when one of
    ''' them has changed since the last tick. The static values start at 0, so the first tick with a
    ''' nonzero range always recomputes. Zooming the x-axis to 2450000–2450100 makes the next tick
    ''' call SelectionStat over exactly that range.
    ''' </summary>
    Private Sub tmrStat_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStat.Tick
        Static m_lastFromJD As Double
        Static m_lastToJD As Double
        Static m_lastBinWidth As Double
        Dim fromJD As Double
        Dim toJD As Double
        Try
            fromJD = chartObs.ChartArea.AxisX.Min
            toJD = chartObs.ChartArea.AxisX.Max
            If m_lastFromJD <> fromJD Or m_lastToJD <> toJD Or m_lastBinWidth <> mAnalysis.Observations.BinWidth Then
                m_lastFromJD = fromJD
                m_lastToJD = toJD
                ' The remembered values are updated before SelectionStat runs, so a failing call
                ' is not retried until the range or bin width changes again.
                m_lastBinWidth = mAnalysis.Observations.BinWidth

                Dim mean As Double
                Dim std As Double
                Dim nCount As Integer
                Dim timeInterval As Double

                mAnalysis.Observations.SelectionStat(fromJD, toJD, nCount, mean, std, timeInterval)
                lblNbrOfDataPoints.Text = nCount
                lblFromJD.Text = Format(fromJD, "#0.0000")
                lblToJD.Text = Format(toJD, "#0.0000")
                lblAverage.Text = Format(mean, "#0.0000")
                lblStd.Text = Format(std, "#0.0000")
                lblTimeBetweenObs.Text = Format(timeInterval, "#0.0000")
            End If

        Catch ex As Exception
            Util.ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Enter in the bin-width box applies the width as leaving the box does. The form receives keys
    ''' typed in child controls only when its KeyPreview is True.
    ''' </summary>
    Private Sub frmAnalysis2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter And Me.ActiveControl Is txtBinWidth Then
            txtBinWidth_Leave(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' All the text is selected on entry, so typing replaces the whole bin width.
    ''' </summary>
    Private Sub txtBinWidth_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBinWidth.Enter
        txtBinWidth.SelectionStart = 0
        txtBinWidth.SelectionLength = txtBinWidth.Text.Length
    End Sub

    ''' <summary>
    ''' Opens a modal help dialog, owned by this form, that explains how to zoom, move and scale the
    ''' chart and how to restore it.
    ''' </summary>
    Private Sub lblSelHowTo_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSelHowTo.LinkClicked
        Dim fInfo As New frmInfo
        fInfo.Text = "How to make a Selection"
        fInfo.txtInfo.Text = "The chart may be interacted with to examine data more closely or to visually isolate a part of the chart. " & vbCrLf & _
        vbCrLf & "To Zoom the Chart: hold down left mouse button and drag the mouse to select the zoom area and release the mouse button." & vbCrLf & vbCrLf & _
        "To Move the Chart: Press SHIFT, and hold down the left mouse button. " & vbCrLf & "Move the mouse to change the positioning of the chart." & vbCrLf & vbCrLf & _
        "To Scale the Chart: Press CTRL, and hold down left mouse button. Move the mouse down to increase chart size, or move the mouse up to decrease chart size." & vbCrLf & vbCrLf & _
        "Double-click on the chart to restore the defaults."
        fInfo.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' The closing form still counts among MdiChildren here, so a count of 1 means it is the last
    ''' child and the parent's menus are reset.
    ''' </summary>
    Private Sub frmAnalysis2_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Dim parent As frmMain = CType(Me.ParentForm, frmMain)
        If parent.MdiChildren.Length = 1 Then parent.ResetMenues()

    End Sub
End Class
