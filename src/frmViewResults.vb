' Grid view of an analysis's current results. The caller sets Analysis and ResultType before
' showing the form, and Load then fills the grid either with every time, frequency and RENTETEC
' value or with the per-row main frequency, period and amplitude. Each fill method clears the
' columns, adds new ones with header text in fixed row 0, and writes formatted values from row 1
' on. Ctrl+C, Ctrl+X or Ctrl+Insert copies the selected cells to the clipboard.
Option Strict Off
Option Explicit On

Public Class frmViewResults

    Public Enum enuResultType
        All
        MainFreq
        MainAmp
    End Enum

    ''' <summary>
    ''' Load reads this field, so it must be set first; if it is Nothing, the error is caught and
    ''' shown through Util.ShowError.
    ''' </summary>
    Dim mAnalysis As AnalysisContainer

    Private mResType As enuResultType

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property ResultType() As enuResultType
        Get
            Return mResType
        End Get
        Set(ByVal Value As enuResultType)
            mResType = Value
        End Set
    End Property


    Public Property Analysis() As AnalysisContainer
        Get
            Return mAnalysis
        End Get
        Set(ByVal Value As AnalysisContainer)
            mAnalysis = Value
        End Set
    End Property

    Private Sub frmViewResults_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Each Show method later replaces this title with the analysis name instead of the
            ' results name.
            Me.Text = "Results for " & mAnalysis.CurrentResults.Name

            Select Case mResType
                Case enuResultType.All
                    ShowAll()
                Case enuResultType.MainFreq
                    ShowMainFreq()
            End Select

        Catch ex As Exception
            Util.ShowError(ex)
        End Try
    End Sub

    Private Sub ShowAll()
        ' GetLength(0) gives the first dimension's length, which sets the row count; Freqs and
        ' RENTETEC are read at the same indexes, so each needs at least as many elements.
        Dim numVals As Integer = mAnalysis.CurrentResults.Times.GetLength(0)
        flexResults.Rows.Count = numVals + 1
        flexResults.Rows.Fixed = 1
        ' Clearing the columns first makes Cols.Add create columns 0, 1 and 2, which match the
        ' header cells written below.
        flexResults.Cols.Count = 0
        Dim col As C1.Win.C1FlexGrid.Column
        col = flexResults.Cols.Add
        col.DataType = GetType(String)
        ' Each column gets a third of the form width, so a 600-pixel form gives 200 per column.
        col.Width = Me.Width / 3
        flexResults.Item(0, 0) = "JD"
        col = flexResults.Cols.Add
        col.DataType = GetType(String)
        flexResults.Item(0, 1) = "Frequency"
        col.Width = Me.Width / 3
        col = flexResults.Cols.Add
        col.DataType = GetType(String)
        col.Width = Me.Width / 3
        flexResults.Item(0, 2) = "RENTETEC"

        ' Row i shows element i-1, so rows 1 to numVals cover every value: 100 values give
        ' 101 rows, the header plus 100 values.
        For i As Integer = 1 To numVals
            ' "#0.0000" shows at least one integer digit and four decimals, so 2451545.123456
            ' appears as 2451545.1235.
            flexResults.Item(i, 0) = Format(mAnalysis.CurrentResults.Times(i - 1), "#0.0000")
            flexResults.Item(i, 1) = Format(mAnalysis.CurrentResults.Freqs(i - 1), "#0.0000")
            flexResults.Item(i, 2) = Format(mAnalysis.CurrentResults.RENTETEC(i - 1), "#0.0000")
        Next
        Me.Text = "Results for " & mAnalysis.Name
    End Sub

    Private Sub ShowMainFreq()
        Dim numVals As Integer = mAnalysis.CurrentResults.MaxTimes.GetLength(0)
        flexResults.Rows.Count = numVals + 1
        flexResults.Rows.Fixed = 1
        flexResults.Cols.Count = 0
        Dim col As C1.Win.C1FlexGrid.Column
        col = flexResults.Cols.Add
        col.DataType = GetType(String)
        ' Widths are quarters and fifths, so the four columns cover 0.9 of the form width; a
        ' 1000-pixel form gives 250, 200, 250 and 200.
        col.Width = Me.Width / 4
        flexResults.Item(0, 0) = "JD"
        col = flexResults.Cols.Add
        col.DataType = GetType(String)
        flexResults.Item(0, 1) = "Main Frequency"
        col.Width = Me.Width / 5
        col = flexResults.Cols.Add
        col.DataType = GetType(String)
        col.Width = Me.Width / 4
        flexResults.Item(0, 2) = "Main Period"
        col = flexResults.Cols.Add
        col.DataType = GetType(String)
        col.Width = Me.Width / 5
        flexResults.Item(0, 3) = "Main Amplitude"

        ' MaxPeriod and MaxAmp are read at the same index, so each needs at least as many
        ' elements as MaxTimes.
        For i As Integer = 1 To numVals
            flexResults.Item(i, 0) = Format(mAnalysis.CurrentResults.MaxTimes(i - 1), "#0.0000")
            ' Main frequency is the reciprocal of the main period, shown with five decimals, so a
            ' period of 4 gives 0.25000; a zero or negative period shows "-" instead of being
            ' divided.
            If mAnalysis.CurrentResults.MaxPeriod(i - 1) > 0 Then
                flexResults.Item(i, 1) = Format((1 / mAnalysis.CurrentResults.MaxPeriod(i - 1)), "#0.00000")
            Else
                flexResults.Item(i, 1) = "-"
            End If
            flexResults.Item(i, 2) = Format(mAnalysis.CurrentResults.MaxPeriod(i - 1), "#0.0000")
            flexResults.Item(i, 3) = Format(mAnalysis.CurrentResults.MaxAmp(i - 1), "#0.0000")
        Next
        Me.Text = "Results for " & mAnalysis.Name
    End Sub

    Private Sub flexResults_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles flexResults.KeyDown
        If e.Control AndAlso ((e.KeyCode = Keys.C) Or (e.KeyCode = Keys.X) Or _
            (e.KeyCode = Keys.Insert)) Then
            ' Clip returns the selected range as text; Ctrl+X also copies only and leaves the
            ' cells unchanged.
            Clipboard.SetDataObject(flexResults.Clip)
        End If
    End Sub

End Class
