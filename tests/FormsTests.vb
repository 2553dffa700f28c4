''' <summary>
''' Opens the result table, full-screen contour, data-import and data-file forms on small fixtures
''' and checks what they show. Analysis() builds three observations and a four-point result on two
''' times and two frequencies. Each test sets the form's properties in its With block, before Show,
''' so they are in place when the form first appears. The import test acts as a user: it selects
''' text, raises the selection timer's handler by name and clicks the column buttons, then feeds the
''' chosen positions to Observations.ReadFromFile.
''' </summary>
Public Class FormsTests
    Inherits TestBase

    Private Shared Function Analysis() As AnalysisContainer
        Dim a As AnalysisContainer = NewAnalysis({1, 2, 3}, {4, 5, 6})
        a.CurrentResults = New Results With {.Name = "run", .LowTime = 10, .TimeStep = 5, .LowFreq = 0.1, .FreqStep = 0.1,
            .Times = {10, 10, 15, 15}, .Freqs = {0.1, 0.2, 0.1, 0.2}, .RENTETEC = {1, 2, 3, 4},
            .MaxTimes = {10, 15}, .MaxFreq = {0.2, 0.2}, .MaxPeriod = {4, 0}, .MaxAmp = {0.5, 0.7}}
        Return a
    End Function

    <Fact>
    Public Sub ResultTableShowsEveryValueUnderItsHeader()
        Using view As New frmViewResults With {.Analysis = Analysis(), .ResultType = frmViewResults.enuResultType.All}
            view.Show()
            Dim grid = view.flexResults
            ' One header row plus four points; the last row is time 15, frequency 0.2, value 4.
            Assert.Equal(5, grid.Rows.Count)
            Assert.Equal("RENTETEC", grid(0, 2))
            Assert.Equal(Format(15, "#0.0000"), grid(4, 0))
            Assert.Equal(Format(4, "#0.0000"), grid(4, 2))
        End Using
    End Sub

    <Fact>
    Public Sub MaxResultTableShowsEveryTimeStep()
        Using view As New frmViewResults With {.Analysis = Analysis(), .ResultType = frmViewResults.enuResultType.MainFreq}
            view.Show()
            Dim grid = view.flexResults
            ' One header row and one row per main-frequency time.
            Assert.Equal(3, grid.Rows.Count)
            ' 0.25 is 1 / 4, the first MaxPeriod, not MaxFreq 0.2; the second row's zero period
            ' shows as a dash.
            Assert.Equal(Format(0.25, "#0.00000"), grid(1, 1))
            Assert.Equal(Format(15, "#0.0000"), grid(2, 0))
            Assert.Equal("-", grid(2, 1))
            Assert.Equal(Format(0.7, "#0.0000"), grid(2, 3))
        End Using
    End Sub

    <Fact>
    Public Sub DataImportTakesTheSelectedColumns()
        Dim path As String = TempFile("JD:2450000.25 mag: 7.5 obs", "JD:2450001.50 mag: 7.8 obs")
        Using import As New frmDataImport With {.FilePath = path}
            import.Show()
            ' Characters 3 to 12 are the ten-character time 2450000.25, so the end box shows the
            ' inclusive index 12; the later selection 19 to 21 is 7.5.
            import.txtInput.Select(3, 10)
            Raise(import, "tmrSelectionChanged_Tick", EventArgs.Empty)
            ' After this click the next selection fills the data boxes instead of the time boxes.
            import.btnSetTimeColumn.PerformClick()
            import.txtInput.Select(19, 3)
            Raise(import, "tmrSelectionChanged_Tick", EventArgs.Empty)
            Assert.Equal("3", import.txtTimeStart.Text)
            Assert.Equal("12", import.txtTimeEnd.Text)
            Assert.Equal("19", import.txtDataStart.Text)
            Assert.Equal("21", import.txtDataEnd.Text)

            Dim obs As New Observations
            Assert.True(obs.ReadFromFile(path, import.TimePosStart, import.TimePosEnd, import.DataPosStart, import.DataPosEnd, False))
            Assert.Equal({2450000.25, 2450001.5}, obs.Times)
            Assert.Equal({7.5, 7.8}, obs.Data)

            ' Once the dialog is closed, the file is no longer held open.
            import.btnSetDataColumn.PerformClick()
            ' FileShare.None throws an IOException while any other handle to the file is open.
            File.Open(path, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
        End Using
    End Sub

    <Fact>
    Public Sub FullScreenShowsTheContourOfTheResults()
        Using full As New frmFullScreen With {.Analysis = Analysis(), .RENTETECData = New Double(,) {{1, 2}, {3, 4}}}
            full.Show()
            Assert.NotNull(full.chartRENTETEC.ChartGroups(0).ChartData.Set)
            Assert.Equal("Weighted Wavelet Z-Transform for Test", full.chartRENTETEC.Header.Text)
        End Using
        Using empty As New frmFullScreen With {.Analysis = Analysis()}
            empty.Show()
            Assert.Null(empty.chartRENTETEC.ChartGroups(0).ChartData.Set)
        End Using
    End Sub

    <Fact>
    Public Sub DataWindowShowsTheDataFile()
        Dim a As AnalysisContainer = Analysis()
        Using data As New frmInputData With {.Analysis = a}
            data.Show()
            Assert.Equal(File.ReadAllText(a.Observations.DataFilePath), data.txtData.Text)
        End Using
        Using empty As New frmInputData
            empty.Show()
            Assert.Equal("", empty.txtData.Text)
        End Using
    End Sub

End Class
