''' <summary>
''' Shows the data file of an analysis as read-only text; empty without an Analysis.
''' </summary>
Public Class frmInputData

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private mAnalysis As AnalysisContainer

    Public Property Analysis() As AnalysisContainer
        Get
            Return mAnalysis
        End Get
        Set(ByVal Value As AnalysisContainer)
            mAnalysis = Value
        End Set
    End Property

    Private Sub frmInputData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If Not mAnalysis Is Nothing Then
                Me.Text = "Data File (" & mAnalysis.Observations.DataFilePath & ")"
                txtData.Text = System.IO.File.ReadAllText(mAnalysis.Observations.DataFilePath)
                txtData.SelectionLength = 0
            End If
        Catch ex As Exception
            Util.ShowError(ex)
        End Try
    End Sub

End Class
