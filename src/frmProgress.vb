Public Class frmProgress

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'After clicking OK in Parameter Specification
        Dim i As Integer
        ' Runs in Load before the form is shown, so the bar appears full; it does not follow the
        ' analysis.
        For i = 0 To 100
            prgBar.Value = i
        Next i
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
        MessageBox.Show("The Countour Plot under the ""RENTETEC Analysis Results"" Tab is updated and shown, and a new entry appears in the list next to it.")
    End Sub
End Class
