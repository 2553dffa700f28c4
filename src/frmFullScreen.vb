''' <summary>
''' Shows the contour chart of the current results maximised; an empty chart when RENTETECData is
''' Nothing.
''' </summary>
Public Class frmFullScreen

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private mAnalysis As AnalysisContainer
    Private mRENTETEC As Double(,)

    Public Property Analysis() As AnalysisContainer
        Get
            Return mAnalysis
        End Get
        Set(ByVal Value As AnalysisContainer)
            mAnalysis = Value
        End Set
    End Property

    Public Property RENTETECData() As Double(,)
        Get
            Return mRENTETEC
        End Get
        Set(ByVal Value As Double(,))
            mRENTETEC = Value
        End Set
    End Property

    Private Sub frmFullScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If Not mRENTETEC Is Nothing Then
                With mAnalysis.CurrentResults
                    chartRENTETEC.ChartGroups(0).ChartData.Set = New C1.Win.C1Chart3D.Chart3DDataSetGrid(.LowTime, .LowFreq, .TimeStep, .FreqStep, mRENTETEC)
                End With
                chartRENTETEC.Header.Text = "Weighted Wavelet Z-Transform for " & mAnalysis.Name
            End If
        Catch ex As Exception
            Util.ShowError(ex)
        End Try
    End Sub

End Class
