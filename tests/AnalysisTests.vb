Imports C1.Win.C1Chart3D

''' <summary>
''' Drives frmAnalysis2 and its dialogs on analyses built by NewAnalysis, checking results, the
''' history list, saving and reopening, and chart labels placed by clicks; handlers with no public
''' trigger are reached through Raise by name.
''' </summary>
Public Class AnalysisTests
    Inherits TestBase

    ''' <summary>A sine of frequency 0.05 and amplitude 0.5 with a little noise, unevenly sampled.</summary>
    Private Shared Function SineAnalysis() As AnalysisContainer
        ' The fixed seed repeats gaps and noise on every run; both draw from this one generator in
        ' turn, so reordering the two NextDouble calls changes both.
        Dim rnd As New Random(7)
        Dim times As New List(Of Double), values As New List(Of Double)
        Dim t As Double = 2450000
        For i As Integer = 1 To 200
            ' Gaps run 0.5 to 3.5 and average 2, so 200 samples cover about 400 time units, about
            ' 20 cycles of the period 20 that frequency 0.05 gives.
            t += 0.5 + 3 * rnd.NextDouble()
            times.Add(Math.Round(t, 4))
            ' Values sit around 8 with amplitude 0.5; the noise is at most 0.025 either way, well
            ' inside the 0.4 to 0.6 asserted below.
            values.Add(Math.Round(8 + 0.5 * Math.Sin(2 * Math.PI * 0.05 * t) + 0.05 * (rnd.NextDouble() - 0.5), 4))
        Next
        Return NewAnalysis(times.ToArray(), values.ToArray())
    End Function

    ''' <summary>Results on a grid of 3 times and 2 frequencies whose values count up from 1.</summary>
    Private Shared Function GridResults(ByVal name As String) As Results
        ' TimeSteps 2 and FreqSteps 1 give times 10, 15, 20 and frequencies 0.1, 0.2; RENTETEC
        ' runs time by time, so entry 3 (value 4) is time 15, frequency 0.2, and the Max arrays
        ' hold one entry per time.
        Return New Results With {.Name = name, .LowTime = 10, .TimeStep = 5, .TimeSteps = 2, .LowFreq = 0.1, .FreqStep = 0.1, .FreqSteps = 1,
            .RENTETEC = {1, 2, 3, 4, 5, 6}, .Times = {10, 10, 15, 15, 20, 20}, .Freqs = {0.1, 0.2, 0.1, 0.2, 0.1, 0.2},
            .MaxTimes = {10, 15, 20}, .MaxRENTETEC = {2, 4, 6}, .MaxFreq = {0.2, 0.2, 0.2}, .MaxPeriod = {5, 5, 0}, .MaxAmp = {1, 1, 1}}
    End Function

    <Fact>
    Public Sub RunWithSuggestedParametersFindsTheSineAndShowsIt()
        Dim analysis As AnalysisContainer = SineAnalysis()
        ' Both forms share one analysis and are disposed together; the test relies on the btnOK
        ' click to run the analysis and fill CurrentResults.
        Using window As New frmAnalysis2 With {.Analysis = analysis}, parameters As New frmParameters With {.Analysis = analysis}
            window.Show()
            parameters.Show()
            parameters.btnOK.PerformClick()

            Dim r As Results = analysis.CurrentResults
            Assert.NotNull(r)
            Assert.Equal((r.TimeSteps + 1) * (r.FreqSteps + 1), r.RENTETEC.Length)
            For i As Integer = 0 To r.MaxTimes.Length - 1
                ' Precision 2 rounds both sides to two decimals, so any frequency from 0.045 to
                ' just under 0.055 passes.
                Assert.Equal(0.05, r.MaxFreq(i), 2)
                ' The period must be the reciprocal of the frequency; 0.05 gives 20.
                Assert.Equal(1 / r.MaxFreq(i), r.MaxPeriod(i), 6)
                Assert.InRange(r.MaxAmp(i), 0.4, 0.6)
            Next

            window.ShowResults()
            Assert.Equal(1, window.tab.SelectedIndex)
            Assert.NotNull(window.chartRENTETEC.ChartGroups(0).ChartData.Set)
            Assert.Equal(1, window.chartFreq.ChartGroups(0).ChartData.SeriesList.Count)
            Assert.Equal(Format(r.LowTime, "#0.0000"), window.lblLowTime.Text)
        End Using
    End Sub

    <Fact>
    Public Sub WindowShowsTheLightCurveAndRebinsFromTheBox()
        Dim span() As Double = Enumerable.Range(0, 11).Select(Function(i) CDbl(i)).ToArray()
        Dim analysis As AnalysisContainer = NewAnalysis(span, span)
        Using window As New frmAnalysis2 With {.Analysis = analysis}
            window.Show()
            Assert.Equal("11", window.lblNbrOfDataPoints.Text)
            Assert.Equal("Light Curve for Test", window.chartObs.Header.Text)

            ' The width is taken only when the box's Leave handler runs, raised here after setting
            ' the text.
            window.txtBinWidth.Text = "2"
            Raise(window, "txtBinWidth_Leave", EventArgs.Empty)

            Assert.Equal(2.0, analysis.Observations.BinWidth)
            ' Width 2 over 0 to 10 gives five bins, as in ObservationsTests.
            Assert.Equal(5, analysis.Observations.NbrOfDataPoints)
            Assert.Equal(1, window.chartObs.ChartGroups(0).ChartData.SeriesList.Count)
        End Using
    End Sub

    <Fact>
    Public Sub HistoryPicksAndDeletesKeptResults()
        Dim analysis As AnalysisContainer = NewAnalysis({1, 2, 3}, {1, 2, 3})
        ' CurrentResults is a different object from the kept "second", yet the list selects
        ' "second", so the selection follows the name.
        analysis.ResultHistory.Add("first", GridResults("first"))
        analysis.ResultHistory.Add("second", GridResults("second"))
        analysis.CurrentResults = GridResults("second")
        Using window As New frmAnalysis2 With {.Analysis = analysis}
            window.Show()
            Assert.Equal(2, window.lbHistory.Items.Count)
            Assert.Equal("second", window.lbHistory.SelectedItem)

            ' A name that another kept result has is refused with an error, and nothing changes.
            Assert.Equal(1, RenameTo(window, "first"))
            Assert.Equal({"first", "second"}, window.lbHistory.Items.Cast(Of String)())
            Assert.Equal("second", CType(analysis.ResultHistory("second"), Results).Name)

            ' A free name replaces the history key and the list entry in place, so "third" takes
            ' the second slot.
            Assert.Equal(0, RenameTo(window, "third"))
            Assert.Equal({"first", "third"}, window.lbHistory.Items.Cast(Of String)())
            Assert.False(analysis.ResultHistory.ContainsKey("second"))

            window.lbHistory.SelectedItem = "first"
            Assert.Equal("first", analysis.CurrentResults.Name)
            ' Picking an entry sets a current result with its name, but not the kept object
            ' itself.
            Assert.NotSame(analysis.ResultHistory("first"), analysis.CurrentResults)

            window.btnDelete.PerformClick()
            Assert.False(analysis.ResultHistory.ContainsKey("first"))
            Assert.Equal("third", analysis.CurrentResults.Name)

            window.btnDelete.PerformClick()
            Assert.Equal(0, analysis.ResultHistory.Count)
            Assert.Null(analysis.CurrentResults)
            ' With the history empty, the contour chart also loses its data set.
            Assert.Null(window.chartRENTETEC.ChartGroups(0).ChartData.Set)
        End Using
    End Sub

    <Fact>
    Public Sub SavedAnalysisReopensWithItsHistory()
        Dim analysis As AnalysisContainer = NewAnalysis({1, 2, 3}, {4, 5, 6})
        analysis.CurrentResults = GridResults("kept")
        analysis.ResultHistory.Add("kept", GridResults("kept"))
        ' One formatter, and so one AnalysisFileBinder, writes and reads; BinaryFormatter asks its
        ' Binder for each type before it creates objects of it while reading.
        Dim formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter With {.Binder = New AnalysisFileBinder()}
        Dim stream As New MemoryStream
        formatter.Serialize(stream, analysis)
        stream.Position = 0

        ' A file that holds anything but an analysis is refused before its objects are made.
        Dim other As New MemoryStream
        ' Written to its own stream, so stream stays at position 0 for the read below.
        formatter.Serialize(other, New List(Of String) From {"text"})
        other.Position = 0
        Assert.Throws(Of Runtime.Serialization.SerializationException)(Function() formatter.Deserialize(other))

        Dim reopened As AnalysisContainer = DirectCast(formatter.Deserialize(stream), AnalysisContainer)
        Using window As New frmAnalysis2 With {.Analysis = reopened}
            window.Show()
            Assert.Equal({4.0, 5.0, 6.0}, reopened.Observations.Data)
            Assert.Equal("kept", window.lbHistory.SelectedItem)
            Assert.Equal("10.0000", window.lblLowTime.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ContourClickLabelsEachNewCell()
        Dim analysis As AnalysisContainer = NewAnalysis({1, 2, 3}, {1, 2, 3})
        analysis.CurrentResults = GridResults("grid")
        Using window As New frmAnalysis2 With {.Analysis = analysis}
            window.Show()
            Dim chart As C1Chart3D = window.chartRENTETEC
            Dim labels = chart.ChartLabels.LabelsCollection

            ' Cell (0, 0) is time 10, frequency 0.1, the first RENTETEC value, 1.
            Raise(window, "chartRENTETEC_MouseUp", ClickOn(chart, 0, 0))
            Assert.Equal(1, labels.Count)
            Assert.Equal(0, labels(0).AttachMethodData.Column)
            Assert.Contains("RENTETEC = 1.0000", labels(0).Text)

            ' Another cell replaces the label rather than adding one; Row carries the frequency
            ' index, 1, and the value is 2.
            Raise(window, "chartRENTETEC_MouseUp", ClickOn(chart, 0, 1))
            Assert.Equal(1, labels.Count)
            Assert.Equal(1, labels(0).AttachMethodData.Row)
            Assert.Contains("RENTETEC = 2.0000", labels(0).Text)

            ' Clicking the labelled cell again removes its label.
            Raise(window, "chartRENTETEC_MouseUp", ClickOn(chart, 0, 1))
            Assert.Equal(0, labels.Count)
        End Using
    End Sub

    <Fact>
    Public Sub LightCurveClickLabelsTheFirstPoint()
        Dim analysis As AnalysisContainer = NewAnalysis({2450001, 2450002, 2450003}, {8, 9, 10})
        Using window As New frmAnalysis2 With {.Analysis = analysis}
            window.Show()
            Dim chart As C1.Win.C1Chart.C1Chart = window.chartObs

            Raise(window, "chartObs_MouseUp", ClickOn(chart, 0))
            Assert.Equal(1, chart.ChartLabels.LabelsCollection.Count)
            Assert.Contains("2450001.0000", chart.ChartLabels.LabelsCollection(0).Text)
        End Using
    End Sub

    ''' <summary>Clicks Rename and gives the name in the dialog; returns how many error boxes were shown.</summary>
    Private Shared Function RenameTo(ByVal window As frmAnalysis2, ByVal name As String) As Integer
        Dim errors As Integer
        ' A Windows Forms timer, having Interval and Tick; its ticks run on the UI thread inside
        ' the message loop of a modal dialog opened by the click, so dialogs are answered while
        ' the click waits.
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       ' Copied first, since closing a form inside the loop would
                                       ' change the collection being enumerated.
                                       For Each form As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                           If TypeOf form Is frmResultInfo AndAlso form.Visible Then
                                               CType(form, frmResultInfo).ResultName = name
                                               CType(form, frmResultInfo).btnOK.PerformClick()
                                           ElseIf form.Modal AndAlso form.Visible Then
                                               errors += 1
                                               form.Close()
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            window.btnRename.PerformClick()
        End Using
        Return errors
    End Function

    ''' <summary>A left click on a point of the contour chart that lies in the cell (timeIndex, freqIndex).</summary>
    Private Shared Function ClickOn(ByVal chart As C1Chart3D, ByVal timeIndex As Integer, ByVal freqIndex As Integer) As MouseEventArgs
        ' Scans in 4-pixel steps, column by column, and clicks the first pixel the chart maps to
        ' the cell; a cell narrower than the step can be missed and end in the exception.
        For x As Integer = 0 To chart.Width Step 4
            For y As Integer = 0 To chart.Height Step 4
                Dim i, j As Integer
                chart.ChartGroups(0).ChartData.CoordToDataIndex(x, y, i, j)
                If i = timeIndex AndAlso j = freqIndex Then Return New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
            Next
        Next
        Throw New InvalidOperationException("no such cell")
    End Function

    ''' <summary>A left click on the point of a 2-D chart with the given index.</summary>
    Private Shared Function ClickOn(ByVal chart As C1.Win.C1Chart.C1Chart, ByVal pointIndex As Integer) As MouseEventArgs
        For x As Integer = 0 To chart.Width Step 2
            For y As Integer = 0 To chart.Height Step 2
                Dim group, point, series As Integer
                ' Same scan in 2-pixel steps; only the point index is compared, so a point of any
                ' group or series matches.
                chart.ChartGroups.Group0.CoordToDataIndex(x, y, C1.Win.C1Chart.CoordinateFocusEnum.YCoord, group, point, series)
                If point = pointIndex Then Return New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
            Next
        Next
        Throw New InvalidOperationException("no such point")
    End Function

End Class
