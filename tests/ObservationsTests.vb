''' <summary>
''' Checks Util's format detection and Observations' reading, binning and range statistics on small
''' files and on the eleven points 0 to 10. Files come from TempFile, one line per argument; binning
''' and statistics start from NewAnalysis observations whose times and values both run 0 to 10.
''' </summary>
Public Class ObservationsTests
    Inherits TestBase

    <Fact>
    Public Sub TwoColumnFileIsReadWithItsStatistics()
        Assert.True(Util.TwoNumericColumns("2450000.5  7.25"))
        Assert.True(Util.TwoNumericColumns("2450000.5" & vbTab & "7.25"))
        Assert.False(Util.TwoNumericColumns("JD MAG"))
        Assert.False(Util.TwoNumericColumns("1 2 3"))

        Dim obs As New Observations
        ' The blank line is skipped and a comma also separates; Std of 1, 2, 3 is 1, which divides
        ' by n − 1 (by n it would be about 0.82).
        Assert.True(obs.ReadFromFile(TempFile("0 1", "", "1" & vbTab & "2", "2,3")))

        Assert.Equal(New Double() {0, 1, 2}, obs.Times)
        Assert.Equal(New Double() {1, 2, 3}, obs.Data)
        Assert.Equal(3, obs.NbrOfDataPoints)
        Assert.Equal(2.0F, obs.Mean)
        Assert.Equal(1.0F, obs.Std)
        Assert.Equal(2.0F, obs.ToJD)
    End Sub

    <Fact>
    Public Sub FixedColumnFileIsReadBetweenBeginAndEnd()
        Dim path As String = TempFile("Observations of a star", "**BEGIN**",
                                      "star name and observer code2450000.1234 7.250 ",
                                      "star name and observer code2450001.5000 7.4<  ",
                                      "star name and observer code2450002.12345  7.251",
                                      "**END**", "2450009.0000 9.9")
        Using reader As New StreamReader(path)
            Assert.True(Util.AAVSOFormat(reader))
        End Using
        ' The marker may be the first text that the reader has left, as after a one-line header.
        Using reader As New StreamReader(TempFile("**BEGIN**", "**END**"))
            Assert.True(Util.AAVSOFormat(reader))
        End Using

        Dim obs As New Observations
        ' The first line ends at 45, before the data end; "7.4<" reads as 7.4; the line after
        ' **END** is left out.
        Assert.True(obs.ReadFromFile(path, 27, 39, 40, 46, True))

        ' The columns take in their last characters, 39 and 46.
        Assert.Equal(New Double() {2450000.1234, 2450001.5, 2450002.12345}, obs.Times)
        Assert.Equal(New Double() {7.25, 7.4, 7.251}, obs.Data)
    End Sub

    <Fact>
    Public Sub BinningAveragesEveryPointIntoBinsThatCoverTheSpan()
        Dim span() As Double = Enumerable.Range(0, 11).Select(Function(i) CDbl(i)).ToArray()
        Dim obs As Observations = NewAnalysis(span, span).Observations

        ' Bins start at 0 and carry their midpoints; 0 and 1 average 0.5, and the last bin takes
        ' 8, 9 and 10, averaging 9.
        obs.CreateAverage(2)
        Assert.Equal(New Double() {1, 3, 5, 7, 9}, obs.Times)
        Assert.Equal(New Double() {0.5, 2.5, 4.5, 6.5, 9}, obs.Data)

        obs.CreateAverage(20)
        Assert.Equal(New Double() {10}, obs.Times)
        ' Its mean 5 is that of the raw points, not the 4.6 of the earlier bins, so each call bins
        ' the original data.
        Assert.Equal(New Double() {5}, obs.Data)

        obs.CreateAverage(0)
        Assert.Equal(span, obs.Times)
    End Sub

    <Fact>
    Public Sub SelectionStatisticsCoverTheClosedRange()
        Dim span() As Double = Enumerable.Range(0, 11).Select(Function(i) CDbl(i)).ToArray()
        Dim obs As Observations = NewAnalysis(span, span).Observations
        Dim n As Integer, avg, std, between As Double

        obs.SelectionStat(2, 4, n, avg, std, between)
        Assert.Equal(3, n)
        Assert.Equal(3.0, avg)
        ' 2, 3 and 4 are all taken; their std with n − 1 is 1.
        Assert.Equal(1.0, std)
        Assert.Equal(2 / 3, between, 10)

        obs.SelectionStat(20, 30, n, avg, std, between)
        ' No point in range gives a count and mean of 0.
        Assert.Equal(0, n)
        Assert.Equal(0.0, avg)
    End Sub

End Class
