' Dialog for entering a result's name and comment: the caller sets the two properties, shows the
' form, and after OK reads back the trimmed text.
Option Strict Off
Option Explicit On

Public Class frmResultInfo

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The getter trims, so leading or trailing spaces given to the setter are not returned.
    ''' </summary>
    Public Property ResultName() As String
        Get
            Return Me.txtName.Text.Trim
        End Get
        Set(ByVal Value As String)
            Me.txtName.Text = Value
        End Set
    End Property

    Public Property Comment() As String
        Get
            Return Me.txtComment.Text.Trim
        End Get
        Set(ByVal Value As String)
            Me.txtComment.Text = Value
        End Set
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hide rather than Close keeps the text boxes alive, so the caller can still read ResultName
    ''' and Comment after the dialog returns.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = DialogResult.OK
        Me.Hide()

    End Sub

    ''' <summary>
    ''' When a comment is already filled in, focus moves to the comment box.
    ''' </summary>
    Private Sub frmResultInfo_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If Me.txtComment.Text.Length > 0 Then
            txtComment.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter and Escape call the button handlers directly with Nothing arguments; neither handler
    ''' reads sender or e.
    ''' </summary>
    Private Sub frmResultInfo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.btnOK_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.Escape Then
            Me.btnCancel_Click(Nothing, Nothing)
        End If
    End Sub

End Class
